<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSitesGroup
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddSitesGroup))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Groups")
        Me.btnAddGroupName = New System.Windows.Forms.Button
        Me.txtGroupName = New System.Windows.Forms.TextBox
        Me.txtFriendlyName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblUrl = New System.Windows.Forms.Label
        Me.lblGroupList = New System.Windows.Forms.Label
        Me.cboSitesGroup = New System.Windows.Forms.ComboBox
        Me.btnAddSiteToGroup = New System.Windows.Forms.Button
        Me.txtUrl = New System.Windows.Forms.TextBox
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.gbGroups = New System.Windows.Forms.GroupBox
        Me.pn2 = New System.Windows.Forms.Panel
        Me.pn1 = New System.Windows.Forms.Panel
        Me.lblCreateNew = New System.Windows.Forms.Label
        Me.cb1 = New System.Windows.Forms.CheckBox
        Me.btnOpenGroup = New System.Windows.Forms.Button
        Me.lblSelectPage = New System.Windows.Forms.Label
        Me.ll1 = New System.Windows.Forms.Label
        Me.btnView = New System.Windows.Forms.Button
        Me.btnRemoveGroup = New System.Windows.Forms.Button
        Me.pnBottom = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.pn3 = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.cbStartUp = New System.Windows.Forms.CheckBox
        Me.tv1 = New System.Windows.Forms.TreeView
        Me.btnRemoveSite = New System.Windows.Forms.Button
        Me.pn4 = New System.Windows.Forms.Panel
        Me.cbDualMode = New System.Windows.Forms.CheckBox
        Me.lv1 = New System.Windows.Forms.ListView
        Me.imgLv = New System.Windows.Forms.ImageList(Me.components)
        Me.pnMain = New System.Windows.Forms.Panel
        Me.pnTop = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbGroups.SuspendLayout()
        Me.pn2.SuspendLayout()
        Me.pn1.SuspendLayout()
        Me.pnBottom.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pn3.SuspendLayout()
        Me.pn4.SuspendLayout()
        Me.pnMain.SuspendLayout()
        Me.pnTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAddGroupName
        '
        Me.btnAddGroupName.BackColor = System.Drawing.Color.Transparent
        Me.btnAddGroupName.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAddGroupName.FlatAppearance.BorderSize = 2
        Me.btnAddGroupName.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAddGroupName.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAddGroupName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddGroupName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddGroupName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.btnAddGroupName.Location = New System.Drawing.Point(228, 28)
        Me.btnAddGroupName.Name = "btnAddGroupName"
        Me.btnAddGroupName.Size = New System.Drawing.Size(108, 27)
        Me.btnAddGroupName.TabIndex = 1
        Me.btnAddGroupName.Text = "Add"
        Me.btnAddGroupName.UseVisualStyleBackColor = False
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(12, 31)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(210, 23)
        Me.txtGroupName.TabIndex = 0
        '
        'txtFriendlyName
        '
        Me.txtFriendlyName.Location = New System.Drawing.Point(242, 73)
        Me.txtFriendlyName.Name = "txtFriendlyName"
        Me.txtFriendlyName.Size = New System.Drawing.Size(213, 23)
        Me.txtFriendlyName.TabIndex = 6
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(242, 57)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(117, 15)
        Me.lblName.TabIndex = 5
        Me.lblName.Text = "Add a friendly name "
        '
        'lblUrl
        '
        Me.lblUrl.AutoSize = True
        Me.lblUrl.Location = New System.Drawing.Point(12, 55)
        Me.lblUrl.Name = "lblUrl"
        Me.lblUrl.Size = New System.Drawing.Size(46, 15)
        Me.lblUrl.TabIndex = 4
        Me.lblUrl.Text = "Add url"
        '
        'lblGroupList
        '
        Me.lblGroupList.AutoSize = True
        Me.lblGroupList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblGroupList.Location = New System.Drawing.Point(11, 8)
        Me.lblGroupList.Name = "lblGroupList"
        Me.lblGroupList.Size = New System.Drawing.Size(132, 15)
        Me.lblGroupList.TabIndex = 3
        Me.lblGroupList.Text = "Select an existing group"
        '
        'cboSitesGroup
        '
        Me.cboSitesGroup.FormattingEnabled = True
        Me.cboSitesGroup.Location = New System.Drawing.Point(11, 27)
        Me.cboSitesGroup.Name = "cboSitesGroup"
        Me.cboSitesGroup.Size = New System.Drawing.Size(213, 23)
        Me.cboSitesGroup.TabIndex = 2
        '
        'btnAddSiteToGroup
        '
        Me.btnAddSiteToGroup.BackColor = System.Drawing.Color.Transparent
        Me.btnAddSiteToGroup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAddSiteToGroup.FlatAppearance.BorderSize = 2
        Me.btnAddSiteToGroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAddSiteToGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAddSiteToGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSiteToGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSiteToGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddSiteToGroup.Location = New System.Drawing.Point(485, 69)
        Me.btnAddSiteToGroup.Name = "btnAddSiteToGroup"
        Me.btnAddSiteToGroup.Size = New System.Drawing.Size(115, 28)
        Me.btnAddSiteToGroup.TabIndex = 1
        Me.btnAddSiteToGroup.Text = "Add"
        Me.btnAddSiteToGroup.UseVisualStyleBackColor = False
        '
        'txtUrl
        '
        Me.txtUrl.Location = New System.Drawing.Point(10, 72)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(213, 23)
        Me.txtUrl.TabIndex = 0
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1430195044_folder-2-20.png")
        Me.imgList.Images.SetKeyName(1, "1408362172_internet.png")
        Me.imgList.Images.SetKeyName(2, "1430299142_agt_web.png")
        Me.imgList.Images.SetKeyName(3, "1430326820_group-24.png")
        Me.imgList.Images.SetKeyName(4, "1430327173_connect_to_network.png")
        Me.imgList.Images.SetKeyName(5, "1430327636_folder.png")
        Me.imgList.Images.SetKeyName(6, "1430327641_folder-document.png")
        Me.imgList.Images.SetKeyName(7, "1433232787_delete.png")
        Me.imgList.Images.SetKeyName(8, "1432454940_list.png")
        Me.imgList.Images.SetKeyName(9, "1428175498_globe-01-24.png")
        '
        'gbGroups
        '
        Me.gbGroups.BackColor = System.Drawing.Color.Transparent
        Me.gbGroups.Controls.Add(Me.pn2)
        Me.gbGroups.Controls.Add(Me.pn1)
        Me.gbGroups.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gbGroups.Location = New System.Drawing.Point(6, 28)
        Me.gbGroups.Name = "gbGroups"
        Me.gbGroups.Size = New System.Drawing.Size(637, 196)
        Me.gbGroups.TabIndex = 5
        Me.gbGroups.TabStop = False
        Me.gbGroups.Text = "Manage groups"
        '
        'pn2
        '
        Me.pn2.BackColor = System.Drawing.Color.Transparent
        Me.pn2.Controls.Add(Me.lblGroupList)
        Me.pn2.Controls.Add(Me.cboSitesGroup)
        Me.pn2.Controls.Add(Me.lblUrl)
        Me.pn2.Controls.Add(Me.btnAddSiteToGroup)
        Me.pn2.Controls.Add(Me.txtFriendlyName)
        Me.pn2.Controls.Add(Me.lblName)
        Me.pn2.Controls.Add(Me.txtUrl)
        Me.pn2.Location = New System.Drawing.Point(10, 85)
        Me.pn2.Name = "pn2"
        Me.pn2.Size = New System.Drawing.Size(620, 101)
        Me.pn2.TabIndex = 6
        '
        'pn1
        '
        Me.pn1.BackColor = System.Drawing.Color.Transparent
        Me.pn1.Controls.Add(Me.lblCreateNew)
        Me.pn1.Controls.Add(Me.btnAddGroupName)
        Me.pn1.Controls.Add(Me.txtGroupName)
        Me.pn1.Location = New System.Drawing.Point(11, 21)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(620, 60)
        Me.pn1.TabIndex = 5
        '
        'lblCreateNew
        '
        Me.lblCreateNew.AutoSize = True
        Me.lblCreateNew.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblCreateNew.Location = New System.Drawing.Point(12, 12)
        Me.lblCreateNew.Name = "lblCreateNew"
        Me.lblCreateNew.Size = New System.Drawing.Size(110, 15)
        Me.lblCreateNew.TabIndex = 4
        Me.lblCreateNew.Text = "Create a new group"
        '
        'cb1
        '
        Me.cb1.AutoSize = True
        Me.cb1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cb1.Location = New System.Drawing.Point(8, 5)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(280, 19)
        Me.cb1.TabIndex = 4
        Me.cb1.Text = "Close all tabs before opening my selected group"
        Me.cb1.UseVisualStyleBackColor = True
        '
        'btnOpenGroup
        '
        Me.btnOpenGroup.BackColor = System.Drawing.Color.White
        Me.btnOpenGroup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenGroup.FlatAppearance.BorderSize = 2
        Me.btnOpenGroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnOpenGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnOpenGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOpenGroup.Location = New System.Drawing.Point(11, 51)
        Me.btnOpenGroup.Name = "btnOpenGroup"
        Me.btnOpenGroup.Size = New System.Drawing.Size(145, 27)
        Me.btnOpenGroup.TabIndex = 3
        Me.btnOpenGroup.Text = "Open Group"
        Me.btnOpenGroup.UseVisualStyleBackColor = False
        '
        'lblSelectPage
        '
        Me.lblSelectPage.AutoSize = True
        Me.lblSelectPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectPage.ForeColor = System.Drawing.Color.Black
        Me.lblSelectPage.Location = New System.Drawing.Point(264, 232)
        Me.lblSelectPage.Name = "lblSelectPage"
        Me.lblSelectPage.Size = New System.Drawing.Size(156, 15)
        Me.lblSelectPage.TabIndex = 11
        Me.lblSelectPage.Text = "Select all or some websites"
        '
        'll1
        '
        Me.ll1.AutoSize = True
        Me.ll1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ll1.ForeColor = System.Drawing.Color.Black
        Me.ll1.Location = New System.Drawing.Point(12, 232)
        Me.ll1.Name = "ll1"
        Me.ll1.Size = New System.Drawing.Size(76, 15)
        Me.ll1.TabIndex = 10
        Me.ll1.Text = "Group name"
        '
        'btnView
        '
        Me.btnView.FlatAppearance.BorderSize = 0
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.ImageIndex = 8
        Me.btnView.ImageList = Me.imgList
        Me.btnView.Location = New System.Drawing.Point(615, 229)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(26, 22)
        Me.btnView.TabIndex = 9
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnView.UseVisualStyleBackColor = True
        '
        'btnRemoveGroup
        '
        Me.btnRemoveGroup.BackColor = System.Drawing.Color.White
        Me.btnRemoveGroup.FlatAppearance.BorderSize = 0
        Me.btnRemoveGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveGroup.Image = CType(resources.GetObject("btnRemoveGroup.Image"), System.Drawing.Image)
        Me.btnRemoveGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveGroup.Location = New System.Drawing.Point(217, 3)
        Me.btnRemoveGroup.Name = "btnRemoveGroup"
        Me.btnRemoveGroup.Size = New System.Drawing.Size(24, 25)
        Me.btnRemoveGroup.TabIndex = 8
        Me.btnRemoveGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnRemoveGroup.UseVisualStyleBackColor = False
        '
        'pnBottom
        '
        Me.pnBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnBottom.Controls.Add(Me.SplitContainer1)
        Me.pnBottom.Location = New System.Drawing.Point(8, 257)
        Me.pnBottom.Name = "pnBottom"
        Me.pnBottom.Size = New System.Drawing.Size(642, 218)
        Me.pnBottom.TabIndex = 9
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pn3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnRemoveGroup)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tv1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnRemoveSite)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pn4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lv1)
        Me.SplitContainer1.Size = New System.Drawing.Size(642, 218)
        Me.SplitContainer1.SplitterDistance = 244
        Me.SplitContainer1.TabIndex = 3
        '
        'pn3
        '
        Me.pn3.BackColor = System.Drawing.Color.Transparent
        Me.pn3.Controls.Add(Me.btnSave)
        Me.pn3.Controls.Add(Me.cbStartUp)
        Me.pn3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pn3.Location = New System.Drawing.Point(0, 137)
        Me.pn3.Name = "pn3"
        Me.pn3.Size = New System.Drawing.Size(244, 81)
        Me.pn3.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.White
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSave.FlatAppearance.BorderSize = 2
        Me.btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSave.Location = New System.Drawing.Point(7, 50)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(122, 28)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'cbStartUp
        '
        Me.cbStartUp.AutoSize = True
        Me.cbStartUp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbStartUp.Location = New System.Drawing.Point(7, 15)
        Me.cbStartUp.Name = "cbStartUp"
        Me.cbStartUp.Size = New System.Drawing.Size(147, 19)
        Me.cbStartUp.TabIndex = 5
        Me.cbStartUp.Text = "Open group on startup"
        Me.cbStartUp.UseVisualStyleBackColor = True
        '
        'tv1
        '
        Me.tv1.Dock = System.Windows.Forms.DockStyle.Top
        Me.tv1.ImageIndex = 1
        Me.tv1.ImageList = Me.imgList
        Me.tv1.Location = New System.Drawing.Point(0, 0)
        Me.tv1.Name = "tv1"
        TreeNode1.ImageKey = "1428175498_globe-01-24.png"
        TreeNode1.Name = "Groups"
        TreeNode1.SelectedImageKey = "1430299142_agt_web.png"
        TreeNode1.Text = "Groups"
        Me.tv1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.tv1.SelectedImageIndex = 0
        Me.tv1.Size = New System.Drawing.Size(244, 137)
        Me.tv1.TabIndex = 9
        '
        'btnRemoveSite
        '
        Me.btnRemoveSite.BackColor = System.Drawing.Color.White
        Me.btnRemoveSite.FlatAppearance.BorderSize = 0
        Me.btnRemoveSite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveSite.Image = CType(resources.GetObject("btnRemoveSite.Image"), System.Drawing.Image)
        Me.btnRemoveSite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveSite.Location = New System.Drawing.Point(368, 3)
        Me.btnRemoveSite.Name = "btnRemoveSite"
        Me.btnRemoveSite.Size = New System.Drawing.Size(24, 25)
        Me.btnRemoveSite.TabIndex = 9
        Me.btnRemoveSite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveSite.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnRemoveSite.UseVisualStyleBackColor = False
        '
        'pn4
        '
        Me.pn4.BackColor = System.Drawing.Color.Transparent
        Me.pn4.Controls.Add(Me.cbDualMode)
        Me.pn4.Controls.Add(Me.cb1)
        Me.pn4.Controls.Add(Me.btnOpenGroup)
        Me.pn4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pn4.Location = New System.Drawing.Point(0, 137)
        Me.pn4.Name = "pn4"
        Me.pn4.Size = New System.Drawing.Size(394, 81)
        Me.pn4.TabIndex = 1
        '
        'cbDualMode
        '
        Me.cbDualMode.AutoSize = True
        Me.cbDualMode.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbDualMode.Location = New System.Drawing.Point(8, 29)
        Me.cbDualMode.Name = "cbDualMode"
        Me.cbDualMode.Size = New System.Drawing.Size(163, 19)
        Me.cbDualMode.TabIndex = 6
        Me.cbDualMode.Text = "Open group in dual mode"
        Me.cbDualMode.UseVisualStyleBackColor = True
        '
        'lv1
        '
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lv1.LargeImageList = Me.imgLv
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(394, 136)
        Me.lv1.SmallImageList = Me.imgLv
        Me.lv1.TabIndex = 8
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'imgLv
        '
        Me.imgLv.ImageStream = CType(resources.GetObject("imgLv.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLv.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLv.Images.SetKeyName(0, "1430195044_folder-2-20.png")
        Me.imgLv.Images.SetKeyName(1, "1408362172_internet.png")
        Me.imgLv.Images.SetKeyName(2, "1430299142_agt_web.png")
        Me.imgLv.Images.SetKeyName(3, "1430326820_group-24.png")
        Me.imgLv.Images.SetKeyName(4, "1430327173_connect_to_network.png")
        Me.imgLv.Images.SetKeyName(5, "1430327636_folder.png")
        Me.imgLv.Images.SetKeyName(6, "1430327641_folder-document.png")
        Me.imgLv.Images.SetKeyName(7, "1433232787_delete.png")
        Me.imgLv.Images.SetKeyName(8, "1428175498_globe-01-24.png")
        '
        'pnMain
        '
        Me.pnMain.BackColor = System.Drawing.Color.Transparent
        Me.pnMain.Controls.Add(Me.pnTop)
        Me.pnMain.Controls.Add(Me.ll1)
        Me.pnMain.Controls.Add(Me.btnView)
        Me.pnMain.Controls.Add(Me.lblSelectPage)
        Me.pnMain.Controls.Add(Me.gbGroups)
        Me.pnMain.Controls.Add(Me.pnBottom)
        Me.pnMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMain.Location = New System.Drawing.Point(0, 0)
        Me.pnMain.Name = "pnMain"
        Me.pnMain.Size = New System.Drawing.Size(653, 477)
        Me.pnMain.TabIndex = 12
        '
        'pnTop
        '
        Me.pnTop.Controls.Add(Me.btnClose)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(653, 26)
        Me.pnTop.TabIndex = 30
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(627, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 26)
        Me.btnClose.TabIndex = 29
        Me.btnClose.Text = "X"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmAddSitesGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(653, 477)
        Me.Controls.Add(Me.pnMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddSitesGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Groups"
        Me.gbGroups.ResumeLayout(False)
        Me.pn2.ResumeLayout(False)
        Me.pn2.PerformLayout()
        Me.pn1.ResumeLayout(False)
        Me.pn1.PerformLayout()
        Me.pnBottom.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pn3.ResumeLayout(False)
        Me.pn3.PerformLayout()
        Me.pn4.ResumeLayout(False)
        Me.pn4.PerformLayout()
        Me.pnMain.ResumeLayout(False)
        Me.pnMain.PerformLayout()
        Me.pnTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAddGroupName As System.Windows.Forms.Button
    Friend WithEvents txtGroupName As System.Windows.Forms.TextBox
    Friend WithEvents lblGroupList As System.Windows.Forms.Label
    Friend WithEvents cboSitesGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddSiteToGroup As System.Windows.Forms.Button
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents gbGroups As System.Windows.Forms.GroupBox
    Friend WithEvents txtFriendlyName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblUrl As System.Windows.Forms.Label
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents lblCreateNew As System.Windows.Forms.Label
    Friend WithEvents pn2 As System.Windows.Forms.Panel
    Friend WithEvents btnOpenGroup As System.Windows.Forms.Button
    Friend WithEvents cb1 As System.Windows.Forms.CheckBox
    Friend WithEvents pn1 As System.Windows.Forms.Panel
    Friend WithEvents pnBottom As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tv1 As System.Windows.Forms.TreeView
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents pn4 As System.Windows.Forms.Panel
    Friend WithEvents cbStartUp As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemoveGroup As System.Windows.Forms.Button
    Friend WithEvents imgLv As System.Windows.Forms.ImageList
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents lblSelectPage As System.Windows.Forms.Label
    Friend WithEvents ll1 As System.Windows.Forms.Label
    Friend WithEvents cbDualMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemoveSite As System.Windows.Forms.Button
    Friend WithEvents pn3 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnMain As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnTop As System.Windows.Forms.Panel
End Class
