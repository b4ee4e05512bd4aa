Imports Gecko
Imports System.ServiceModel
Imports System.Text.RegularExpressions
Imports System.Security.Permissions
Imports GoogleSearchAPI


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tpWb.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWb.Size = New System.Drawing.Size(270, 533)
        Me.tpWb.TabIndex = 0
        Me.tpWb.Text = "Website"
        '
        'pnWebSite
        '
        Me.pnWebSite.AutoScroll = True
        Me.pnWebSite.Controls.Add(Me.pnFav1)
        Me.pnWebSite.Controls.Add(Me.pnG1)
        Me.pnWebSite.Controls.Add(Me.pnMost1)
        Me.pnWebSite.Controls.Add(Me.pnLast1)
        Me.pnWebSite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnWebSite.Location = New System.Drawing.Point(3, 3)
        Me.pnWebSite.Name = "pnWebSite"
        Me.pnWebSite.Size = New System.Drawing.Size(264, 527)
        Me.pnWebSite.TabIndex = 23
        '
        'pnFav1
        '
        Me.pnFav1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnFav1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFav1.Controls.Add(Me.pnInside6)
        Me.pnFav1.Controls.Add(Me.Panel2)
        Me.pnFav1.Controls.Add(Me.Panel1)
        Me.pnFav1.Location = New System.Drawing.Point(3, 518)
        Me.pnFav1.Name = "pnFav1"
        Me.pnFav1.Size = New System.Drawing.Size(258, 250)
        Me.pnFav1.TabIndex = 21
        '
        'pnInside6
        '
        Me.pnInside6.ContextMenuStrip = Me.cMenuLv
        Me.pnInside6.Controls.Add(Me.btnFavV)
        Me.pnInside6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside6.Location = New System.Drawing.Point(0, 26)
        Me.pnInside6.Name = "pnInside6"
        Me.pnInside6.Size = New System.Drawing.Size(256, 200)
        Me.pnInside6.TabIndex = 4
        '
        'cMenuLv
        '
        Me.cMenuLv.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cMenuLv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenNewTabToolStripMenuItem, Me.ToolStripSeparator32, Me.AddToBookmarksToolStripMenuItem, Me.AddToGroupsToolStripMenuItem})
        Me.cMenuLv.Name = "cMenuLv"
        Me.cMenuLv.ShowImageMargin = False
        Me.cMenuLv.Size = New System.Drawing.Size(160, 98)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'OpenNewTabToolStripMenuItem
        '
        Me.OpenNewTabToolStripMenuItem.Name = "OpenNewTabToolStripMenuItem"
        Me.OpenNewTabToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.OpenNewTabToolStripMenuItem.Text = "Open new tab"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(156, 6)
        '
        'AddToBookmarksToolStripMenuItem
        '
        Me.AddToBookmarksToolStripMenuItem.Image = CType(resources.GetObject("AddToBookmarksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AddToBookmarksToolStripMenuItem.Name = "AddToBookmarksToolStripMenuItem"
        Me.AddToBookmarksToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddToBookmarksToolStripMenuItem.Text = "Add to Bookmarks"
        '
        'AddToGroupsToolStripMenuItem
        '
        Me.AddToGroupsToolStripMenuItem.Name = "AddToGroupsToolStripMenuItem"
        Me.AddToGroupsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AddToGroupsToolStripMenuItem.Text = "Add to Groups"
        '
        'btnFavV
        '
        Me.btnFavV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFavV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFavV.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFavV.FlatAppearance.BorderSize = 0
        Me.btnFavV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFavV.ForeColor = System.Drawing.Color.Transparent
        Me.btnFavV.Image = CType(resources.GetObject("btnFavV.Image"), System.Drawing.Image)
        Me.btnFavV.Location = New System.Drawing.Point(239, 0)
        Me.btnFavV.Name = "btnFavV"
        Me.btnFavV.Size = New System.Drawing.Size(17, 200)
        Me.btnFavV.TabIndex = 9
        Me.btnFavV.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.lbl6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel2.Location = New System.Drawing.Point(0, 226)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 22)
        Me.Panel2.TabIndex = 3
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl6.LinkColor = System.Drawing.Color.DimGray
        Me.lbl6.Location = New System.Drawing.Point(0, 2)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(256, 20)
        Me.lbl6.TabIndex = 1
        Me.lbl6.TabStop = True
        Me.lbl6.Text = "More..."
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnOpenNew6)
        Me.Panel1.Controls.Add(Me.lb6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 26)
        Me.Panel1.TabIndex = 1
        '
        'btnOpenNew6
        '
        Me.btnOpenNew6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOpenNew6.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew6.FlatAppearance.BorderSize = 0
        Me.btnOpenNew6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew6.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew6.Image = CType(resources.GetObject("btnOpenNew6.Image"), System.Drawing.Image)
        Me.btnOpenNew6.Location = New System.Drawing.Point(239, 0)
        Me.btnOpenNew6.Name = "btnOpenNew6"
        Me.btnOpenNew6.Size = New System.Drawing.Size(17, 26)
        Me.btnOpenNew6.TabIndex = 11
        Me.btnOpenNew6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOpenNew6.UseVisualStyleBackColor = False
        '
        'lb6
        '
        Me.lb6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb6.ForeColor = System.Drawing.Color.DimGray
        Me.lb6.Image = CType(resources.GetObject("lb6.Image"), System.Drawing.Image)
        Me.lb6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb6.Location = New System.Drawing.Point(3, 4)
        Me.lb6.Name = "lb6"
        Me.lb6.Size = New System.Drawing.Size(162, 17)
        Me.lb6.TabIndex = 10
        Me.lb6.Text = "Bookmarks"
        Me.lb6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnG1
        '
        Me.pnG1.BackColor = System.Drawing.Color.Transparent
        Me.pnG1.Controls.Add(Me.btnCloseG1)
        Me.pnG1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnG1.Location = New System.Drawing.Point(0, 768)
        Me.pnG1.Name = "pnG1"
        Me.pnG1.Size = New System.Drawing.Size(247, 30)
        Me.pnG1.TabIndex = 24
        '
        'btnCloseG1
        '
        Me.btnCloseG1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCloseG1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCloseG1.FlatAppearance.BorderSize = 0
        Me.btnCloseG1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCloseG1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseG1.Image = My.Resources.Resources.closeFav
        Me.btnCloseG1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseG1.Location = New System.Drawing.Point(222, 0)
        Me.btnCloseG1.Name = "btnCloseG1"
        Me.btnCloseG1.Size = New System.Drawing.Size(25, 30)
        Me.btnCloseG1.TabIndex = 8
        Me.btnCloseG1.UseVisualStyleBackColor = True
        '
        'pnMost1
        '
        Me.pnMost1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnMost1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnMost1.Controls.Add(Me.pnInside4)
        Me.pnMost1.Controls.Add(Me.Panel8)
        Me.pnMost1.Controls.Add(Me.Panel9)
        Me.pnMost1.Location = New System.Drawing.Point(3, 3)
        Me.pnMost1.Name = "pnMost1"
        Me.pnMost1.Size = New System.Drawing.Size(256, 250)
        Me.pnMost1.TabIndex = 22
        '
        'pnInside4
        '
        Me.pnInside4.ContextMenuStrip = Me.cMenuLv
        Me.pnInside4.Controls.Add(Me.btnShowMostV)
        Me.pnInside4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside4.Location = New System.Drawing.Point(0, 26)
        Me.pnInside4.Name = "pnInside4"
        Me.pnInside4.Size = New System.Drawing.Size(254, 200)
        Me.pnInside4.TabIndex = 3
        '
        'btnShowMostV
        '
        Me.btnShowMostV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnShowMostV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShowMostV.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowMostV.FlatAppearance.BorderSize = 0
        Me.btnShowMostV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowMostV.ForeColor = System.Drawing.Color.Transparent
        Me.btnShowMostV.Image = CType(resources.GetObject("btnShowMostV.Image"), System.Drawing.Image)
        Me.btnShowMostV.Location = New System.Drawing.Point(237, 0)
        Me.btnShowMostV.Name = "btnShowMostV"
        Me.btnShowMostV.Size = New System.Drawing.Size(17, 200)
        Me.btnShowMostV.TabIndex = 2
        Me.btnShowMostV.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Controls.Add(Me.lbl4)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 226)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(254, 22)
        Me.Panel8.TabIndex = 1
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.White
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.DimGray
        Me.lbl4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl4.LinkColor = System.Drawing.Color.DimGray
        Me.lbl4.Location = New System.Drawing.Point(0, 2)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(254, 20)
        Me.lbl4.TabIndex = 0
        Me.lbl4.TabStop = True
        Me.lbl4.Text = "More..."
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.btnOpenNew4)
        Me.Panel9.Controls.Add(Me.lb4)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(254, 26)
        Me.Panel9.TabIndex = 0
        '
        'btnOpenNew4
        '
        Me.btnOpenNew4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOpenNew4.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew4.FlatAppearance.BorderSize = 0
        Me.btnOpenNew4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew4.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew4.Image = CType(resources.GetObject("btnOpenNew4.Image"), System.Drawing.Image)
        Me.btnOpenNew4.Location = New System.Drawing.Point(237, 0)
        Me.btnOpenNew4.Name = "btnOpenNew4"
        Me.btnOpenNew4.Size = New System.Drawing.Size(17, 26)
        Me.btnOpenNew4.TabIndex = 4
        Me.btnOpenNew4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOpenNew4.UseVisualStyleBackColor = False
        '
        'lb4
        '
        Me.lb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4.ForeColor = System.Drawing.Color.DimGray
        Me.lb4.Image = CType(resources.GetObject("lb4.Image"), System.Drawing.Image)
        Me.lb4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb4.Location = New System.Drawing.Point(5, 2)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(179, 20)
        Me.lb4.TabIndex = 3
        Me.lb4.Text = "Most visited"
        Me.lb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnLast1
        '
        Me.pnLast1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnLast1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnLast1.Controls.Add(Me.pnInside5)
        Me.pnLast1.Controls.Add(Me.Panel5)
        Me.pnLast1.Controls.Add(Me.Panel6)
        Me.pnLast1.Location = New System.Drawing.Point(1, 260)
        Me.pnLast1.Name = "pnLast1"
        Me.pnLast1.Size = New System.Drawing.Size(258, 250)
        Me.pnLast1.TabIndex = 20
        '
        'pnInside5
        '
        Me.pnInside5.ContextMenuStrip = Me.cMenuLv
        Me.pnInside5.Controls.Add(Me.btnLastV)
        Me.pnInside5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside5.Location = New System.Drawing.Point(0, 26)
        Me.pnInside5.Name = "pnInside5"
        Me.pnInside5.Size = New System.Drawing.Size(256, 200)
        Me.pnInside5.TabIndex = 3
        '
        'btnLastV
        '
        Me.btnLastV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnLastV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLastV.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnLastV.FlatAppearance.BorderSize = 0
        Me.btnLastV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLastV.ForeColor = System.Drawing.Color.Transparent
        Me.btnLastV.Image = CType(resources.GetObject("btnLastV.Image"), System.Drawing.Image)
        Me.btnLastV.Location = New System.Drawing.Point(238, 0)
        Me.btnLastV.Name = "btnLastV"
        Me.btnLastV.Size = New System.Drawing.Size(18, 200)
        Me.btnLastV.TabIndex = 2
        Me.btnLastV.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.lbl5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 226)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(256, 22)
        Me.Panel5.TabIndex = 2
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl5.LinkColor = System.Drawing.Color.DimGray
        Me.lbl5.Location = New System.Drawing.Point(0, 2)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(256, 20)
        Me.lbl5.TabIndex = 1
        Me.lbl5.TabStop = True
        Me.lbl5.Text = "More..."
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.btnOpenNew5)
        Me.Panel6.Controls.Add(Me.lb5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(256, 26)
        Me.Panel6.TabIndex = 1
        '
        'btnOpenNew5
        '
        Me.btnOpenNew5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOpenNew5.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew5.FlatAppearance.BorderSize = 0
        Me.btnOpenNew5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew5.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew5.Image = CType(resources.GetObject("btnOpenNew5.Image"), System.Drawing.Image)
        Me.btnOpenNew5.Location = New System.Drawing.Point(239, 0)
        Me.btnOpenNew5.Name = "btnOpenNew5"
        Me.btnOpenNew5.Size = New System.Drawing.Size(17, 26)
        Me.btnOpenNew5.TabIndex = 4
        Me.btnOpenNew5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOpenNew5.UseVisualStyleBackColor = False
        '
        'lb5
        '
        Me.lb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5.ForeColor = System.Drawing.Color.DimGray
        Me.lb5.Image = CType(resources.GetObject("lb5.Image"), System.Drawing.Image)
        Me.lb5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb5.Location = New System.Drawing.Point(4, 5)
        Me.lb5.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.lb5.Name = "lb5"
        Me.lb5.Size = New System.Drawing.Size(182, 17)
        Me.lb5.TabIndex = 3
        Me.lb5.Text = "Last visited"
        Me.lb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpList
        '
        Me.tpList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpList.Controls.Add(Me.pnList)
        Me.tpList.ImageIndex = 2
        Me.tpList.Location = New System.Drawing.Point(4, 29)
        Me.tpList.Name = "tpList"
        Me.tpList.Padding = New System.Windows.Forms.Padding(3)
        Me.tpList.Size = New System.Drawing.Size(270, 533)
        Me.tpList.TabIndex = 1
        Me.tpList.Text = "List"
        '
        'pnList
        '
        Me.pnList.AutoScroll = True
        Me.pnList.Controls.Add(Me.pnG2)
        Me.pnList.Controls.Add(Me.pnMost2)
        Me.pnList.Controls.Add(Me.pnLast2)
        Me.pnList.Controls.Add(Me.pnFav2)
        Me.pnList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnList.Location = New System.Drawing.Point(3, 3)
        Me.pnList.Name = "pnList"
        Me.pnList.Size = New System.Drawing.Size(264, 527)
        Me.pnList.TabIndex = 23
        '
        'pnG2
        '
        Me.pnG2.BackColor = System.Drawing.Color.Transparent
        Me.pnG2.Controls.Add(Me.btnCloseG2)
        Me.pnG2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnG2.Location = New System.Drawing.Point(0, 768)
        Me.pnG2.Name = "pnG2"
        Me.pnG2.Size = New System.Drawing.Size(247, 30)
        Me.pnG2.TabIndex = 25
        '
        'btnCloseG2
        '
        Me.btnCloseG2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCloseG2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCloseG2.FlatAppearance.BorderSize = 0
        Me.btnCloseG2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCloseG2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseG2.Image = My.Resources.Resources.closeFav
        Me.btnCloseG2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseG2.Location = New System.Drawing.Point(222, 0)
        Me.btnCloseG2.Name = "btnCloseG2"
        Me.btnCloseG2.Size = New System.Drawing.Size(25, 30)
        Me.btnCloseG2.TabIndex = 8
        Me.btnCloseG2.UseVisualStyleBackColor = True
        '
        'pnMost2
        '
        Me.pnMost2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnMost2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnMost2.Controls.Add(Me.lv4)
        Me.pnMost2.Controls.Add(Me.Panel12)
        Me.pnMost2.Location = New System.Drawing.Point(7, 3)
        Me.pnMost2.Name = "pnMost2"
        Me.pnMost2.Size = New System.Drawing.Size(254, 250)
        Me.pnMost2.TabIndex = 20
        '
        'lv4
        '
        Me.lv4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv4.LargeImageList = Me.imgList
        Me.lv4.Location = New System.Drawing.Point(0, 26)
        Me.lv4.Name = "lv4"
        Me.lv4.Size = New System.Drawing.Size(252, 222)
        Me.lv4.SmallImageList = Me.imgList
        Me.lv4.TabIndex = 2
        Me.lv4.UseCompatibleStateImageBehavior = False
        Me.lv4.View = System.Windows.Forms.View.List
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.btnDelete4)
        Me.Panel12.Controls.Add(Me.lb10)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(252, 26)
        Me.Panel12.TabIndex = 0
        '
        'btnDelete4
        '
        Me.btnDelete4.BackColor = System.Drawing.Color.White
        Me.btnDelete4.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete4.Image = CType(resources.GetObject("btnDelete4.Image"), System.Drawing.Image)
        Me.btnDelete4.Location = New System.Drawing.Point(231, 0)
        Me.btnDelete4.Name = "btnDelete4"
        Me.btnDelete4.Size = New System.Drawing.Size(21, 26)
        Me.btnDelete4.TabIndex = 4
        Me.btnDelete4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete4.UseVisualStyleBackColor = False
        '
        'lb10
        '
        Me.lb10.Dock = System.Windows.Forms.DockStyle.Left
        Me.lb10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb10.ForeColor = System.Drawing.Color.DimGray
        Me.lb10.Image = CType(resources.GetObject("lb10.Image"), System.Drawing.Image)
        Me.lb10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb10.Location = New System.Drawing.Point(0, 0)
        Me.lb10.Name = "lb10"
        Me.lb10.Size = New System.Drawing.Size(156, 26)
        Me.lb10.TabIndex = 3
        Me.lb10.Text = "Most visited"
        Me.lb10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnLast2
        '
        Me.pnLast2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnLast2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnLast2.Controls.Add(Me.lv5)
        Me.pnLast2.Controls.Add(Me.Panel23)
        Me.pnLast2.Location = New System.Drawing.Point(8, 258)
        Me.pnLast2.Name = "pnLast2"
        Me.pnLast2.Size = New System.Drawing.Size(254, 250)
        Me.pnLast2.TabIndex = 22
        '
        'lv5
        '
        Me.lv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv5.LargeImageList = Me.imgList
        Me.lv5.Location = New System.Drawing.Point(0, 26)
        Me.lv5.Name = "lv5"
        Me.lv5.Size = New System.Drawing.Size(252, 222)
        Me.lv5.SmallImageList = Me.imgList
        Me.lv5.TabIndex = 3
        Me.lv5.UseCompatibleStateImageBehavior = False
        Me.lv5.View = System.Windows.Forms.View.List
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.White
        Me.Panel23.Controls.Add(Me.btnDelete5)
        Me.Panel23.Controls.Add(Me.lb11)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Location = New System.Drawing.Point(0, 0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(252, 26)
        Me.Panel23.TabIndex = 1
        '
        'btnDelete5
        '
        Me.btnDelete5.BackColor = System.Drawing.Color.White
        Me.btnDelete5.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete5.Image = CType(resources.GetObject("btnDelete5.Image"), System.Drawing.Image)
        Me.btnDelete5.Location = New System.Drawing.Point(231, 0)
        Me.btnDelete5.Name = "btnDelete5"
        Me.btnDelete5.Size = New System.Drawing.Size(21, 26)
        Me.btnDelete5.TabIndex = 5
        Me.btnDelete5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete5.UseVisualStyleBackColor = False
        '
        'lb11
        '
        Me.lb11.Dock = System.Windows.Forms.DockStyle.Left
        Me.lb11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb11.ForeColor = System.Drawing.Color.DimGray
        Me.lb11.Image = CType(resources.GetObject("lb11.Image"), System.Drawing.Image)
        Me.lb11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb11.Location = New System.Drawing.Point(0, 0)
        Me.lb11.Name = "lb11"
        Me.lb11.Size = New System.Drawing.Size(170, 26)
        Me.lb11.TabIndex = 3
        Me.lb11.Text = "Last visited"
        Me.lb11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnFav2
        '
        Me.pnFav2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnFav2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFav2.Controls.Add(Me.lv6)
        Me.pnFav2.Controls.Add(Me.Panel26)
        Me.pnFav2.Location = New System.Drawing.Point(9, 518)
        Me.pnFav2.Name = "pnFav2"
        Me.pnFav2.Size = New System.Drawing.Size(254, 250)
        Me.pnFav2.TabIndex = 21
        '
        'lv6
        '
        Me.lv6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv6.LargeImageList = Me.imgList
        Me.lv6.Location = New System.Drawing.Point(0, 26)
        Me.lv6.Name = "lv6"
        Me.lv6.Size = New System.Drawing.Size(252, 222)
        Me.lv6.SmallImageList = Me.imgList
        Me.lv6.TabIndex = 4
        Me.lv6.UseCompatibleStateImageBehavior = False
        Me.lv6.View = System.Windows.Forms.View.List
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.White
        Me.Panel26.Controls.Add(Me.btnDelete6)
        Me.Panel26.Controls.Add(Me.lb12)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(252, 26)
        Me.Panel26.TabIndex = 1
        '
        'btnDelete6
        '
        Me.btnDelete6.BackColor = System.Drawing.Color.White
        Me.btnDelete6.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete6.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete6.Image = CType(resources.GetObject("btnDelete6.Image"), System.Drawing.Image)
        Me.btnDelete6.Location = New System.Drawing.Point(231, 0)
        Me.btnDelete6.Name = "btnDelete6"
        Me.btnDelete6.Size = New System.Drawing.Size(21, 26)
        Me.btnDelete6.TabIndex = 11
        Me.btnDelete6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete6.UseVisualStyleBackColor = False
        '
        'lb12
        '
        Me.lb12.Dock = System.Windows.Forms.DockStyle.Left
        Me.lb12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb12.ForeColor = System.Drawing.Color.DimGray
        Me.lb12.Image = CType(resources.GetObject("lb12.Image"), System.Drawing.Image)
        Me.lb12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb12.Location = New System.Drawing.Point(0, 0)
        Me.lb12.Name = "lb12"
        Me.lb12.Size = New System.Drawing.Size(155, 26)
        Me.lb12.TabIndex = 10
        Me.lb12.Text = "Bookmarks"
        Me.lb12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'scAllBrowser
        '
        Me.scAllBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scAllBrowser.Location = New System.Drawing.Point(0, 0)
        Me.scAllBrowser.Name = "scAllBrowser"
        '
        'scAllBrowser.Panel1
        '
        Me.scAllBrowser.Panel1.Controls.Add(Me.scMainBrowser)
        Me.scAllBrowser.Panel1MinSize = 150
        '
        'scAllBrowser.Panel2
        '
        Me.scAllBrowser.Panel2.Controls.Add(Me.scSecondaryBrowser)
        Me.scAllBrowser.Panel2MinSize = 150
        Me.scAllBrowser.Size = New System.Drawing.Size(860, 566)
        Me.scAllBrowser.SplitterDistance = 383
        Me.scAllBrowser.TabIndex = 1
        '
        'scMainBrowser
        '
        Me.scMainBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainBrowser.Location = New System.Drawing.Point(0, 0)
        Me.scMainBrowser.Name = "scMainBrowser"
        Me.scMainBrowser.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMainBrowser.Panel1
        '
        Me.scMainBrowser.Panel1.Controls.Add(Me.tcCenter200)
        '
        'scMainBrowser.Panel2
        '
        Me.scMainBrowser.Panel2.Controls.Add(Me.scBottomDev)
        Me.scMainBrowser.Size = New System.Drawing.Size(383, 566)
        Me.scMainBrowser.SplitterDistance = 365
        Me.scMainBrowser.TabIndex = 1
        '
        'tcCenter200
        '
        Me.tcCenter200.BackColor = System.Drawing.Color.White
        Me.tcCenter200.ContextMenuStrip = Me.menuTabCenter
        Me.tcCenter200.Controls.Add(Me.tpLast1)
        Me.tcCenter200.Cursor = System.Windows.Forms.Cursors.Default
        Me.tcCenter200.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcCenter200.HotTrack = True
        Me.tcCenter200.ImageList = Me.imgList
        Me.tcCenter200.ItemSize = New System.Drawing.Size(185, 28)
        Me.tcCenter200.Location = New System.Drawing.Point(0, 0)
        Me.tcCenter200.Name = "tcCenter200"
        Me.tcCenter200.SelectedIndex = 0
        Me.tcCenter200.Size = New System.Drawing.Size(383, 365)
        Me.tcCenter200.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcCenter200.TabIndex = 0
        '
        'tpLast1
        '
        Me.tpLast1.Controls.Add(Me.g1)
        Me.tpLast1.Location = New System.Drawing.Point(4, 32)
        Me.tpLast1.Name = "tpLast1"
        Me.tpLast1.Size = New System.Drawing.Size(375, 329)
        Me.tpLast1.TabIndex = 0
        Me.tpLast1.Text = "TabPage20"
        Me.tpLast1.ToolTipText = "New tab (Ctrl + T)"
        Me.tpLast1.UseVisualStyleBackColor = True
        '
        'g1
        '
        Me.g1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g1.Location = New System.Drawing.Point(0, 0)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(375, 329)
        Me.g1.TabIndex = 4
        Me.g1.UseHttpActivityObserver = False
        '
        'scBottomDev
        '
        Me.scBottomDev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBottomDev.Location = New System.Drawing.Point(0, 0)
        Me.scBottomDev.Name = "scBottomDev"
        '
        'scBottomDev.Panel1
        '
        Me.scBottomDev.Panel1.Controls.Add(Me.tcFavHis)
        Me.scBottomDev.Panel2Collapsed = True
        Me.scBottomDev.Size = New System.Drawing.Size(383, 197)
        Me.scBottomDev.SplitterDistance = 194
        Me.scBottomDev.TabIndex = 2
        '
        'tcFavHis
        '
        Me.tcFavHis.Controls.Add(Me.favTabPage)
        Me.tcFavHis.Controls.Add(Me.historyTabPage)
        Me.tcFavHis.Controls.Add(Me.groupTabPage)
        Me.tcFavHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcFavHis.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tcFavHis.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcFavHis.ImageList = Me.imgList
        Me.tcFavHis.Location = New System.Drawing.Point(0, 0)
        Me.tcFavHis.Name = "tcFavHis"
        Me.tcFavHis.SelectedIndex = 0
        Me.tcFavHis.Size = New System.Drawing.Size(383, 197)
        Me.tcFavHis.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcFavHis.TabIndex = 1
        '
        'favTabPage
        '
        Me.favTabPage.BackColor = System.Drawing.Color.Transparent
        Me.favTabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.favTabPage.Controls.Add(Me.favTreeView)
        Me.favTabPage.Controls.Add(Me.pnFav)
        Me.favTabPage.Controls.Add(Me.btnCloseFavHistory)
        Me.favTabPage.ImageIndex = 0
        Me.favTabPage.Location = New System.Drawing.Point(4, 24)
        Me.favTabPage.Name = "favTabPage"
        Me.favTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.favTabPage.Size = New System.Drawing.Size(375, 169)
        Me.favTabPage.TabIndex = 0
        Me.favTabPage.Text = "Bookmarks"
        '
        'favTreeView
        '
        Me.favTreeView.BackColor = System.Drawing.Color.White
        Me.favTreeView.ContextMenuStrip = Me.linkContextMenu
        Me.favTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.favTreeView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.favTreeView.ImageIndex = 0
        Me.favTreeView.ImageList = Me.imgList
        Me.favTreeView.ItemHeight = 20
        Me.favTreeView.Location = New System.Drawing.Point(3, 3)
        Me.favTreeView.Name = "favTreeView"
        Me.favTreeView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.favTreeView.SelectedImageIndex = 1
        Me.favTreeView.ShowNodeToolTips = True
        Me.favTreeView.ShowPlusMinus = False
        Me.favTreeView.ShowRootLines = False
        Me.favTreeView.Size = New System.Drawing.Size(367, 135)
        Me.favTreeView.TabIndex = 10
        '
        'pnFav
        '
        Me.pnFav.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnFav.Controls.Add(Me.llManageBookmark)
        Me.pnFav.Controls.Add(Me.btnFavClose)
        Me.pnFav.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnFav.Location = New System.Drawing.Point(3, 138)
        Me.pnFav.Name = "pnFav"
        Me.pnFav.Size = New System.Drawing.Size(367, 26)
        Me.pnFav.TabIndex = 9
        '
        'llManageBookmark
        '
        Me.llManageBookmark.AutoSize = True
        Me.llManageBookmark.BackColor = System.Drawing.Color.Transparent
        Me.llManageBookmark.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llManageBookmark.Location = New System.Drawing.Point(17, 7)
        Me.llManageBookmark.Name = "llManageBookmark"
        Me.llManageBookmark.Size = New System.Drawing.Size(112, 15)
        Me.llManageBookmark.TabIndex = 0
        Me.llManageBookmark.TabStop = True
        Me.llManageBookmark.Text = "Manage Bookmarks"
        Me.llManageBookmark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFavClose
        '
        Me.btnFavClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFavClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFavClose.BackColor = System.Drawing.Color.Transparent
        Me.btnFavClose.FlatAppearance.BorderSize = 0
        Me.btnFavClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFavClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFavClose.Image = My.Resources.Resources.favDock
        Me.btnFavClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFavClose.Location = New System.Drawing.Point(338, 1)
        Me.btnFavClose.Name = "btnFavClose"
        Me.btnFavClose.Size = New System.Drawing.Size(25, 23)
        Me.btnFavClose.TabIndex = 7
        Me.btnFavClose.UseVisualStyleBackColor = False
        '
        'btnCloseFavHistory
        '
        Me.btnCloseFavHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseFavHistory.BackColor = System.Drawing.Color.White
        Me.btnCloseFavHistory.FlatAppearance.BorderSize = 0
        Me.btnCloseFavHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseFavHistory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseFavHistory.Location = New System.Drawing.Point(442, 6)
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
        Me.historyTabPage.Location = New System.Drawing.Point(4, 24)
        Me.historyTabPage.Name = "historyTabPage"
        Me.historyTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.historyTabPage.Size = New System.Drawing.Size(375, 169)
        Me.historyTabPage.TabIndex = 2
        Me.historyTabPage.Text = "History"
        '
        'pnTree
        '
        Me.pnTree.Controls.Add(Me.historyTreeView)
        Me.pnTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTree.Location = New System.Drawing.Point(3, 60)
        Me.pnTree.Name = "pnTree"
        Me.pnTree.Size = New System.Drawing.Size(365, 102)
        Me.pnTree.TabIndex = 113
        '
        'historyTreeView
        '
        Me.historyTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.historyTreeView.ContextMenuStrip = Me.histContextMenu
        Me.historyTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.historyTreeView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.historyTreeView.ImageIndex = 1
        Me.historyTreeView.ImageList = Me.imgList
        Me.historyTreeView.Location = New System.Drawing.Point(0, 0)
        Me.historyTreeView.Name = "historyTreeView"
        Me.historyTreeView.SelectedImageIndex = 1
        Me.historyTreeView.ShowNodeToolTips = True
        Me.historyTreeView.ShowPlusMinus = False
        Me.historyTreeView.ShowRootLines = False
        Me.historyTreeView.Size = New System.Drawing.Size(365, 102)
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
        Me.pnSearch.Size = New System.Drawing.Size(365, 57)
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
        Me.btnCloseHistory.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseHistory.FlatAppearance.BorderSize = 0
        Me.btnCloseHistory.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCloseHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseHistory.Image = My.Resources.Resources.favDock
        Me.btnCloseHistory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseHistory.Location = New System.Drawing.Point(336, 1)
        Me.btnCloseHistory.Name = "btnCloseHistory"
        Me.btnCloseHistory.Size = New System.Drawing.Size(25, 23)
        Me.btnCloseHistory.TabIndex = 2
        Me.btnCloseHistory.UseVisualStyleBackColor = False
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearch.Location = New System.Drawing.Point(10, 34)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(46, 15)
        Me.lblSearch.TabIndex = 111
        Me.lblSearch.Text = "Search:"
        '
        'groupTabPage
        '
        Me.groupTabPage.Controls.Add(Me.tvGroup)
        Me.groupTabPage.Controls.Add(Me.pnBottom)
        Me.groupTabPage.ImageIndex = 4
        Me.groupTabPage.Location = New System.Drawing.Point(4, 24)
        Me.groupTabPage.Name = "groupTabPage"
        Me.groupTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.groupTabPage.Size = New System.Drawing.Size(375, 169)
        Me.groupTabPage.TabIndex = 3
        Me.groupTabPage.Text = "Groups"
        Me.groupTabPage.UseVisualStyleBackColor = True
        '
        'tvGroup
        '
        Me.tvGroup.BackColor = System.Drawing.Color.White
        Me.tvGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvGroup.ImageIndex = 0
        Me.tvGroup.ImageList = Me.imgList
        Me.tvGroup.ItemHeight = 20
        Me.tvGroup.Location = New System.Drawing.Point(3, 3)
        Me.tvGroup.Name = "tvGroup"
        Me.tvGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tvGroup.SelectedImageIndex = 1
        Me.tvGroup.ShowNodeToolTips = True
        Me.tvGroup.ShowPlusMinus = False
        Me.tvGroup.ShowRootLines = False
        Me.tvGroup.Size = New System.Drawing.Size(369, 137)
        Me.tvGroup.TabIndex = 9
        '
        'pnBottom
        '
        Me.pnBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnBottom.Controls.Add(Me.btnCloseGroup)
        Me.pnBottom.Controls.Add(Me.llStartUp)
        Me.pnBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnBottom.Location = New System.Drawing.Point(3, 140)
        Me.pnBottom.Name = "pnBottom"
        Me.pnBottom.Size = New System.Drawing.Size(369, 26)
        Me.pnBottom.TabIndex = 8
        '
        'btnCloseGroup
        '
        Me.btnCloseGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseGroup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCloseGroup.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseGroup.FlatAppearance.BorderSize = 0
        Me.btnCloseGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCloseGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseGroup.Image = My.Resources.Resources.favDock
        Me.btnCloseGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseGroup.Location = New System.Drawing.Point(341, 1)
        Me.btnCloseGroup.Name = "btnCloseGroup"
        Me.btnCloseGroup.Size = New System.Drawing.Size(25, 23)
        Me.btnCloseGroup.TabIndex = 8
        Me.btnCloseGroup.UseVisualStyleBackColor = False
        '
        'llStartUp
        '
        Me.llStartUp.AutoSize = True
        Me.llStartUp.BackColor = System.Drawing.Color.Transparent
        Me.llStartUp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llStartUp.Location = New System.Drawing.Point(17, 7)
        Me.llStartUp.Name = "llStartUp"
        Me.llStartUp.Size = New System.Drawing.Size(143, 15)
        Me.llStartUp.TabIndex = 0
        Me.llStartUp.TabStop = True
        Me.llStartUp.Text = "Selected group at startup:"
        Me.llStartUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'scSecondaryBrowser
        '
        Me.scSecondaryBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSecondaryBrowser.Location = New System.Drawing.Point(0, 0)
        Me.scSecondaryBrowser.Name = "scSecondaryBrowser"
        Me.scSecondaryBrowser.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scSecondaryBrowser.Panel1
        '
        Me.scSecondaryBrowser.Panel1.Controls.Add(Me.tcSide200)
        '
        'scSecondaryBrowser.Panel2
        '
        Me.scSecondaryBrowser.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.scSecondaryBrowser.Panel2.Controls.Add(Me.rtb1)
        Me.scSecondaryBrowser.Panel2.Controls.Add(Me.pnlMain)
        Me.scSecondaryBrowser.Size = New System.Drawing.Size(473, 566)
        Me.scSecondaryBrowser.SplitterDistance = 365
        Me.scSecondaryBrowser.TabIndex = 0
        '
        'tcSide200
        '
        Me.tcSide200.BackColor = System.Drawing.Color.White
        Me.tcSide200.ContextMenuStrip = Me.menuTabSide
        Me.tcSide200.Controls.Add(Me.tpLast2)
        Me.tcSide200.Cursor = System.Windows.Forms.Cursors.Default
        Me.tcSide200.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcSide200.ImageList = Me.imgList
        Me.tcSide200.ItemSize = New System.Drawing.Size(185, 28)
        Me.tcSide200.Location = New System.Drawing.Point(0, 0)
        Me.tcSide200.Name = "tcSide200"
        Me.tcSide200.SelectedIndex = 0
        Me.tcSide200.Size = New System.Drawing.Size(473, 365)
        Me.tcSide200.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcSide200.TabIndex = 0
        '
        'tpLast2
        '
        Me.tpLast2.Controls.Add(Me.g2)
        Me.tpLast2.Location = New System.Drawing.Point(4, 32)
        Me.tpLast2.Name = "tpLast2"
        Me.tpLast2.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLast2.Size = New System.Drawing.Size(465, 329)
        Me.tpLast2.TabIndex = 1
        Me.tpLast2.Text = "TabPage21"
        Me.tpLast2.ToolTipText = "New tab (Ctrl + T)"
        Me.tpLast2.UseVisualStyleBackColor = True
        '
        'g2
        '
        Me.g2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g2.Location = New System.Drawing.Point(3, 3)
        Me.g2.Name = "g2"
        Me.g2.Size = New System.Drawing.Size(459, 323)
        Me.g2.TabIndex = 5
        Me.g2.UseHttpActivityObserver = False
        '
        'rtb1
        '
        Me.rtb1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb1.Location = New System.Drawing.Point(0, 120)
        Me.rtb1.Name = "rtb1"
        Me.rtb1.Size = New System.Drawing.Size(473, 77)
        Me.rtb1.TabIndex = 5
        Me.rtb1.Text = ""
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.btnGmail)
        Me.pnlMain.Controls.Add(Me.btnLoadFile)
        Me.pnlMain.Controls.Add(Me.btnBullet)
        Me.pnlMain.Controls.Add(Me.btnSave1)
        Me.pnlMain.Controls.Add(Me.ButtonRight)
        Me.pnlMain.Controls.Add(Me.ButtonCenter)
        Me.pnlMain.Controls.Add(Me.ButtonLeft)
        Me.pnlMain.Controls.Add(Me.pnlBarUp)
        Me.pnlMain.Controls.Add(Me.btnSave)
        Me.pnlMain.Controls.Add(Me.btnSaveDoc)
        Me.pnlMain.Controls.Add(Me.btnClose)
        Me.pnlMain.Controls.Add(Me.btnBackColorWord)
        Me.pnlMain.Controls.Add(Me.bntScreenShot)
        Me.pnlMain.Controls.Add(Me.nud1)
        Me.pnlMain.Controls.Add(Me.PictureBoxColorSelected)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.btnPrint)
        Me.pnlMain.Controls.Add(Me.btnInsertImage)
        Me.pnlMain.Controls.Add(Me.btnStrikeout)
        Me.pnlMain.Controls.Add(Me.btnUnderlined)
        Me.pnlMain.Controls.Add(Me.btnItalic)
        Me.pnlMain.Controls.Add(Me.btnBlod)
        Me.pnlMain.Controls.Add(Me.btnColor)
        Me.pnlMain.Controls.Add(Me.btnCopy)
        Me.pnlMain.Controls.Add(Me.btnCut)
        Me.pnlMain.Controls.Add(Me.btnPaste)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(473, 120)
        Me.pnlMain.TabIndex = 1
        '
        'btnGmail
        '
        Me.btnGmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGmail.BackColor = System.Drawing.Color.Transparent
        Me.btnGmail.FlatAppearance.BorderSize = 0
        Me.btnGmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGmail.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnGmail.ForeColor = System.Drawing.Color.DimGray
        Me.btnGmail.ImageIndex = 32
        Me.btnGmail.ImageList = Me.ImgEditor
        Me.btnGmail.Location = New System.Drawing.Point(394, 74)
        Me.btnGmail.Name = "btnGmail"
        Me.btnGmail.Size = New System.Drawing.Size(31, 26)
        Me.btnGmail.TabIndex = 42
        Me.btnGmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGmail.UseVisualStyleBackColor = False
        '
        'ImgEditor
        '
        Me.ImgEditor.ImageStream = CType(resources.GetObject("ImgEditor.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgEditor.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgEditor.Images.SetKeyName(0, "1408591351_File_edit.png")
        Me.ImgEditor.Images.SetKeyName(1, "1408591334_File_delete.png")
        Me.ImgEditor.Images.SetKeyName(2, "1408591329_Copy.png")
        Me.ImgEditor.Images.SetKeyName(3, "1408591325_Close.png")
        Me.ImgEditor.Images.SetKeyName(4, "1408591321_Search.png")
        Me.ImgEditor.Images.SetKeyName(5, "1408393013_add_file.png")
        Me.ImgEditor.Images.SetKeyName(6, "1408591311_Paste.png")
        Me.ImgEditor.Images.SetKeyName(7, "1408362172_internet.png")
        Me.ImgEditor.Images.SetKeyName(8, "1406607699_edit_property.png")
        Me.ImgEditor.Images.SetKeyName(9, "1408190409_calendar.png")
        Me.ImgEditor.Images.SetKeyName(10, "1408190675__gallery.png")
        Me.ImgEditor.Images.SetKeyName(11, "1408591721_Cut.png")
        Me.ImgEditor.Images.SetKeyName(12, "1408591704_Refresh.png")
        Me.ImgEditor.Images.SetKeyName(13, "1408592107_bg_color.png")
        Me.ImgEditor.Images.SetKeyName(14, "1408592399_redo.png")
        Me.ImgEditor.Images.SetKeyName(15, "1408592412_undo.png")
        Me.ImgEditor.Images.SetKeyName(16, "1408592899_clock.png")
        Me.ImgEditor.Images.SetKeyName(17, "1408593619__align_left.png")
        Me.ImgEditor.Images.SetKeyName(18, "1408593685__align_right.png")
        Me.ImgEditor.Images.SetKeyName(19, "1408593702__align_center.png")
        Me.ImgEditor.Images.SetKeyName(20, "1408594041__catalogue.png")
        Me.ImgEditor.Images.SetKeyName(21, "1408594612_check_book.png")
        Me.ImgEditor.Images.SetKeyName(22, "1408595018__feedback.png")
        Me.ImgEditor.Images.SetKeyName(23, "1408595341_stock_subscript.png")
        Me.ImgEditor.Images.SetKeyName(24, "1408595304_stock_superscript.png")
        Me.ImgEditor.Images.SetKeyName(25, "1408594154__image.png")
        Me.ImgEditor.Images.SetKeyName(26, "1405585947_51284.ico")
        Me.ImgEditor.Images.SetKeyName(27, "1408616670_screenshot.png")
        Me.ImgEditor.Images.SetKeyName(28, "1408667093_video.png")
        Me.ImgEditor.Images.SetKeyName(29, "1408690919_stop.png")
        Me.ImgEditor.Images.SetKeyName(30, "1460004431_List.png")
        Me.ImgEditor.Images.SetKeyName(31, "1460005238_message-01.png")
        Me.ImgEditor.Images.SetKeyName(32, "539114600_1457937672_gmail.png")
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLoadFile.BackColor = System.Drawing.Color.Transparent
        Me.btnLoadFile.FlatAppearance.BorderSize = 0
        Me.btnLoadFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoadFile.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnLoadFile.ForeColor = System.Drawing.Color.DimGray
        Me.btnLoadFile.ImageKey = "1460005238_message-01.png"
        Me.btnLoadFile.ImageList = Me.ImgEditor
        Me.btnLoadFile.Location = New System.Drawing.Point(265, 76)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(29, 26)
        Me.btnLoadFile.TabIndex = 41
        Me.btnLoadFile.UseVisualStyleBackColor = False
        '
        'btnBullet
        '
        Me.btnBullet.BackColor = System.Drawing.Color.Transparent
        Me.btnBullet.FlatAppearance.BorderSize = 0
        Me.btnBullet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBullet.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnBullet.ForeColor = System.Drawing.Color.DimGray
        Me.btnBullet.ImageKey = "1460004431_List.png"
        Me.btnBullet.ImageList = Me.ImgEditor
        Me.btnBullet.Location = New System.Drawing.Point(140, 31)
        Me.btnBullet.Name = "btnBullet"
        Me.btnBullet.Size = New System.Drawing.Size(29, 29)
        Me.btnBullet.TabIndex = 40
        Me.btnBullet.UseVisualStyleBackColor = False
        '
        'btnSave1
        '
        Me.btnSave1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave1.BackColor = System.Drawing.Color.Transparent
        Me.btnSave1.FlatAppearance.BorderSize = 0
        Me.btnSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave1.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnSave1.ForeColor = System.Drawing.Color.DimGray
        Me.btnSave1.ImageIndex = 26
        Me.btnSave1.ImageList = Me.ImgEditor
        Me.btnSave1.Location = New System.Drawing.Point(364, 74)
        Me.btnSave1.Name = "btnSave1"
        Me.btnSave1.Size = New System.Drawing.Size(27, 26)
        Me.btnSave1.TabIndex = 39
        Me.btnSave1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave1.UseVisualStyleBackColor = False
        '
        'ButtonRight
        '
        Me.ButtonRight.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRight.FlatAppearance.BorderSize = 0
        Me.ButtonRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRight.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ButtonRight.ForeColor = System.Drawing.Color.DimGray
        Me.ButtonRight.ImageIndex = 18
        Me.ButtonRight.ImageList = Me.ImgEditor
        Me.ButtonRight.Location = New System.Drawing.Point(239, 31)
        Me.ButtonRight.Name = "ButtonRight"
        Me.ButtonRight.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRight.TabIndex = 38
        Me.ButtonRight.Text = "R"
        Me.ButtonRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonRight.UseVisualStyleBackColor = False
        '
        'ButtonCenter
        '
        Me.ButtonCenter.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCenter.FlatAppearance.BorderSize = 0
        Me.ButtonCenter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCenter.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ButtonCenter.ForeColor = System.Drawing.Color.DimGray
        Me.ButtonCenter.ImageIndex = 19
        Me.ButtonCenter.ImageList = Me.ImgEditor
        Me.ButtonCenter.Location = New System.Drawing.Point(206, 31)
        Me.ButtonCenter.Name = "ButtonCenter"
        Me.ButtonCenter.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCenter.TabIndex = 37
        Me.ButtonCenter.UseVisualStyleBackColor = False
        '
        'ButtonLeft
        '
        Me.ButtonLeft.BackColor = System.Drawing.Color.Transparent
        Me.ButtonLeft.FlatAppearance.BorderSize = 0
        Me.ButtonLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLeft.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ButtonLeft.ForeColor = System.Drawing.Color.DimGray
        Me.ButtonLeft.ImageIndex = 17
        Me.ButtonLeft.ImageList = Me.ImgEditor
        Me.ButtonLeft.Location = New System.Drawing.Point(175, 31)
        Me.ButtonLeft.Name = "ButtonLeft"
        Me.ButtonLeft.Size = New System.Drawing.Size(30, 29)
        Me.ButtonLeft.TabIndex = 36
        Me.ButtonLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonLeft.UseVisualStyleBackColor = False
        '
        'pnlBarUp
        '
        Me.pnlBarUp.Controls.Add(Me.btnRedo)
    End Sub

End Class
