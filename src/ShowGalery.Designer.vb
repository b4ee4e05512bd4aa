Partial Class ShowGalery
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowGalery))
        Me.scShow = New System.Windows.Forms.SplitContainer()
        Me.tsTopMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbtnCloseH = New System.Windows.Forms.ToolStripButton()
        Me.tsShowVerticalMode = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHideme = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnShowAsH = New System.Windows.Forms.ToolStripButton()
        Me.scHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.pnInside1 = New System.Windows.Forms.Panel()
        Me.btnShowMost = New System.Windows.Forms.Button()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.lbl1 = New System.Windows.Forms.LinkLabel()
        Me.pnMostH = New System.Windows.Forms.Panel()
        Me.btnOpenNew1 = New System.Windows.Forms.Button()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.pn2 = New System.Windows.Forms.Panel()
        Me.pnInside2 = New System.Windows.Forms.Panel()
        Me.btnShowLast = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.lbl2 = New System.Windows.Forms.LinkLabel()
        Me.pnLastH = New System.Windows.Forms.Panel()
        Me.btnOpenNew2 = New System.Windows.Forms.Button()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.pn3 = New System.Windows.Forms.Panel()
        Me.pnInside3 = New System.Windows.Forms.Panel()
        Me.btnShowFav = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.lbl3 = New System.Windows.Forms.LinkLabel()
        Me.pnBookMarksH = New System.Windows.Forms.Panel()
        Me.btnOpenNew3 = New System.Windows.Forms.Button()
        Me.lb3 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.lv3 = New System.Windows.Forms.ListView()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.btnDelete3 = New System.Windows.Forms.Button()
        Me.lb9 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.lv2 = New System.Windows.Forms.ListView()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.btnDelete2 = New System.Windows.Forms.Button()
        Me.lb8 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.btnDelete1 = New System.Windows.Forms.Button()
        Me.lb7 = New System.Windows.Forms.Label()
        Me.tsBottomMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbtnCloseV = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHorizontalMode = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnShowAsV = New System.Windows.Forms.ToolStripButton()
        Me.tsHidemeV = New System.Windows.Forms.ToolStripLabel()
        Me.scVertical = New System.Windows.Forms.SplitContainer()
        Me.pn4 = New System.Windows.Forms.Panel()
        Me.pnInside4 = New System.Windows.Forms.Panel()
        Me.g1 = New Gecko.GeckoWebBrowser()
        Me.btnShowMostV = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lbl4 = New System.Windows.Forms.LinkLabel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnOpenNew4 = New System.Windows.Forms.Button()
        Me.lb4 = New System.Windows.Forms.Label()
        Me.pn6 = New System.Windows.Forms.Panel()
        Me.pnInside6 = New System.Windows.Forms.Panel()
        Me.GeckoWebBrowser2 = New Gecko.GeckoWebBrowser()
        Me.btnFavV = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl6 = New System.Windows.Forms.LinkLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnOpenNew6 = New System.Windows.Forms.Button()
        Me.lb6 = New System.Windows.Forms.Label()
        Me.pn5 = New System.Windows.Forms.Panel()
        Me.pnInside5 = New System.Windows.Forms.Panel()
        Me.GeckoWebBrowser1 = New Gecko.GeckoWebBrowser()
        Me.btnLastV = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl5 = New System.Windows.Forms.LinkLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnOpenNew5 = New System.Windows.Forms.Button()
        Me.lb5 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lv5 = New System.Windows.Forms.ListView()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.btnDelete5 = New System.Windows.Forms.Button()
        Me.lb11 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.lv6 = New System.Windows.Forms.ListView()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.btnDelete6 = New System.Windows.Forms.Button()
        Me.lb12 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lv4 = New System.Windows.Forms.ListView()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnDelete4 = New System.Windows.Forms.Button()
        Me.lb10 = New System.Windows.Forms.Label()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cMenuLv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.scShow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scShow.Panel1.SuspendLayout()
        Me.scShow.Panel2.SuspendLayout()
        Me.scShow.SuspendLayout()
        Me.tsTopMenu.SuspendLayout()
        CType(Me.scHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scHorizontal.Panel1.SuspendLayout()
        Me.scHorizontal.Panel2.SuspendLayout()
        Me.scHorizontal.SuspendLayout()
        Me.pn1.SuspendLayout()
        Me.pnInside1.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.pnMostH.SuspendLayout()
        Me.pn2.SuspendLayout()
        Me.pnInside2.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.pnLastH.SuspendLayout()
        Me.pn3.SuspendLayout()
        Me.pnInside3.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.pnBookMarksH.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.tsBottomMenu.SuspendLayout()
        CType(Me.scVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scVertical.Panel1.SuspendLayout()
        Me.scVertical.Panel2.SuspendLayout()
        Me.scVertical.SuspendLayout()
        Me.pn4.SuspendLayout()
        Me.pnInside4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pn6.SuspendLayout()
        Me.pnInside6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pn5.SuspendLayout()
        Me.pnInside5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.cMenuLv.SuspendLayout()
        Me.SuspendLayout()
        '
        'scShow
        '
        Me.scShow.BackColor = System.Drawing.Color.Transparent
        Me.scShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scShow.Location = New System.Drawing.Point(0, 0)
        Me.scShow.Name = "scShow"
        Me.scShow.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scShow.Panel1
        '
        Me.scShow.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.scShow.Panel1.Controls.Add(Me.tsTopMenu)
        Me.scShow.Panel1.Controls.Add(Me.scHorizontal)
        Me.scShow.Panel1.Padding = New System.Windows.Forms.Padding(2)
        Me.scShow.Panel1Collapsed = True
        '
        'scShow.Panel2
        '
        Me.scShow.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.scShow.Panel2.Controls.Add(Me.tsBottomMenu)
        Me.scShow.Panel2.Controls.Add(Me.scVertical)
        Me.scShow.Size = New System.Drawing.Size(467, 528)
        Me.scShow.SplitterDistance = 288
        Me.scShow.SplitterWidth = 5
        Me.scShow.TabIndex = 2
        '
        'tsTopMenu
        '
        Me.tsTopMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCloseH, Me.tsShowVerticalMode, Me.tsbtnHideme, Me.tsbtnShowAsH})
        Me.tsTopMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsTopMenu.Location = New System.Drawing.Point(2, 2)
        Me.tsTopMenu.Name = "tsTopMenu"
        Me.tsTopMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsTopMenu.Size = New System.Drawing.Size(146, 25)
        Me.tsTopMenu.TabIndex = 10
        Me.tsTopMenu.Text = "tsTopMenu"
        '
        'tsbtnCloseH
        '
        Me.tsbtnCloseH.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCloseH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCloseH.Image = CType(resources.GetObject("tsbtnCloseH.Image"), System.Drawing.Image)
        Me.tsbtnCloseH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCloseH.Name = "tsbtnCloseH"
        Me.tsbtnCloseH.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCloseH.Text = "Close"
        '
        'tsShowVerticalMode
        '
        Me.tsShowVerticalMode.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsShowVerticalMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsShowVerticalMode.Image = CType(resources.GetObject("tsShowVerticalMode.Image"), System.Drawing.Image)
        Me.tsShowVerticalMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsShowVerticalMode.Name = "tsShowVerticalMode"
        Me.tsShowVerticalMode.Size = New System.Drawing.Size(23, 22)
        Me.tsShowVerticalMode.ToolTipText = "Show in vertical mode"
        '
        'tsbtnHideme
        '
        Me.tsbtnHideme.IsLink = True
        Me.tsbtnHideme.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.tsbtnHideme.Name = "tsbtnHideme"
        Me.tsbtnHideme.Size = New System.Drawing.Size(52, 22)
        Me.tsbtnHideme.Text = "Hide me"
        '
        'tsbtnShowAsH
        '
        Me.tsbtnShowAsH.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnShowAsH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShowAsH.Image = CType(resources.GetObject("tsbtnShowAsH.Image"), System.Drawing.Image)
        Me.tsbtnShowAsH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnShowAsH.Name = "tsbtnShowAsH"
        Me.tsbtnShowAsH.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnShowAsH.Text = "View as list"
        '
        'scHorizontal
        '
        Me.scHorizontal.Location = New System.Drawing.Point(0, 30)
        Me.scHorizontal.Name = "scHorizontal"
        Me.scHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scHorizontal.Panel1
        '
        Me.scHorizontal.Panel1.Controls.Add(Me.pn1)
        Me.scHorizontal.Panel1.Controls.Add(Me.pn2)
        Me.scHorizontal.Panel1.Controls.Add(Me.pn3)
        '
        'scHorizontal.Panel2
        '
        Me.scHorizontal.Panel2.Controls.Add(Me.Panel28)
        Me.scHorizontal.Panel2.Controls.Add(Me.Panel14)
        Me.scHorizontal.Panel2.Controls.Add(Me.Panel11)
        Me.scHorizontal.Size = New System.Drawing.Size(640, 385)
        Me.scHorizontal.SplitterDistance = 214
        Me.scHorizontal.TabIndex = 14
        '
        'pn1
        '
        Me.pn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn1.Controls.Add(Me.pnInside1)
        Me.pn1.Controls.Add(Me.Panel21)
        Me.pn1.Controls.Add(Me.pnMostH)
        Me.pn1.Location = New System.Drawing.Point(2, 3)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(199, 200)
        Me.pn1.TabIndex = 6
        '
        'pnInside1
        '
        Me.pnInside1.Controls.Add(Me.btnShowMost)
        Me.pnInside1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside1.Location = New System.Drawing.Point(0, 26)
        Me.pnInside1.Name = "pnInside1"
        Me.pnInside1.Size = New System.Drawing.Size(197, 150)
        Me.pnInside1.TabIndex = 2
        '
        'btnShowMost
        '
        Me.btnShowMost.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnShowMost.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShowMost.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowMost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowMost.ForeColor = System.Drawing.Color.Transparent
        Me.btnShowMost.Image = CType(resources.GetObject("btnShowMost.Image"), System.Drawing.Image)
        Me.btnShowMost.Location = New System.Drawing.Point(180, 0)
        Me.btnShowMost.Name = "btnShowMost"
        Me.btnShowMost.Size = New System.Drawing.Size(17, 150)
        Me.btnShowMost.TabIndex = 2
        Me.btnShowMost.UseVisualStyleBackColor = False
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.lbl1)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel21.Location = New System.Drawing.Point(0, 176)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(197, 22)
        Me.Panel21.TabIndex = 1
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl1.Location = New System.Drawing.Point(0, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(195, 20)
        Me.lbl1.TabIndex = 0
        Me.lbl1.TabStop = True
        Me.lbl1.Text = "More..."
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnMostH
        '
        Me.pnMostH.BackColor = System.Drawing.SystemColors.Info
        Me.pnMostH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnMostH.Controls.Add(Me.btnOpenNew1)
        Me.pnMostH.Controls.Add(Me.lb1)
        Me.pnMostH.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnMostH.Location = New System.Drawing.Point(0, 0)
        Me.pnMostH.Name = "pnMostH"
        Me.pnMostH.Size = New System.Drawing.Size(197, 26)
        Me.pnMostH.TabIndex = 0
        '
        'btnOpenNew1
        '
        Me.btnOpenNew1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.btnOpenNew1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew1.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew1.Image = CType(resources.GetObject("btnOpenNew1.Image"), System.Drawing.Image)
        Me.btnOpenNew1.Location = New System.Drawing.Point(178, 0)
        Me.btnOpenNew1.Name = "btnOpenNew1"
        Me.btnOpenNew1.Size = New System.Drawing.Size(17, 24)
        Me.btnOpenNew1.TabIndex = 3
        Me.btnOpenNew1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tt1.SetToolTip(Me.btnOpenNew1, "Open in bigger window")
        Me.btnOpenNew1.UseVisualStyleBackColor = False
        '
        'lb1
        '
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.ForeColor = System.Drawing.Color.DimGray
        Me.lb1.Image = CType(resources.GetObject("lb1.Image"), System.Drawing.Image)
        Me.lb1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb1.Location = New System.Drawing.Point(6, 2)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(127, 20)
        Me.lb1.TabIndex = 0
        Me.lb1.Text = "Most visited"
        Me.lb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pn2
        '
        Me.pn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn2.Controls.Add(Me.pnInside2)
        Me.pn2.Controls.Add(Me.Panel18)
        Me.pn2.Controls.Add(Me.pnLastH)
        Me.pn2.Location = New System.Drawing.Point(207, 4)
        Me.pn2.Name = "pn2"
        Me.pn2.Size = New System.Drawing.Size(218, 199)
        Me.pn2.TabIndex = 7
        '
        'pnInside2
        '
        Me.pnInside2.Controls.Add(Me.btnShowLast)
        Me.pnInside2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside2.Location = New System.Drawing.Point(0, 26)
        Me.pnInside2.Name = "pnInside2"
        Me.pnInside2.Size = New System.Drawing.Size(216, 149)
        Me.pnInside2.TabIndex = 3
        '
        'btnShowLast
        '
        Me.btnShowLast.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnShowLast.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShowLast.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowLast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowLast.ForeColor = System.Drawing.Color.Transparent
        Me.btnShowLast.Image = CType(resources.GetObject("btnShowLast.Image"), System.Drawing.Image)
        Me.btnShowLast.Location = New System.Drawing.Point(198, 0)
        Me.btnShowLast.Name = "btnShowLast"
        Me.btnShowLast.Size = New System.Drawing.Size(18, 149)
        Me.btnShowLast.TabIndex = 2
        Me.btnShowLast.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.lbl2)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel18.Location = New System.Drawing.Point(0, 175)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(216, 22)
        Me.Panel18.TabIndex = 2
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl2.Location = New System.Drawing.Point(0, 0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(214, 20)
        Me.lbl2.TabIndex = 1
        Me.lbl2.TabStop = True
        Me.lbl2.Text = "More..."
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnLastH
        '
        Me.pnLastH.BackColor = System.Drawing.SystemColors.Info
        Me.pnLastH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnLastH.Controls.Add(Me.btnOpenNew2)
        Me.pnLastH.Controls.Add(Me.lb2)
        Me.pnLastH.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnLastH.Location = New System.Drawing.Point(0, 0)
        Me.pnLastH.Name = "pnLastH"
        Me.pnLastH.Size = New System.Drawing.Size(216, 26)
        Me.pnLastH.TabIndex = 1
        '
        'btnOpenNew2
        '
        Me.btnOpenNew2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.btnOpenNew2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew2.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew2.Image = CType(resources.GetObject("btnOpenNew2.Image"), System.Drawing.Image)
        Me.btnOpenNew2.Location = New System.Drawing.Point(197, 0)
        Me.btnOpenNew2.Name = "btnOpenNew2"
        Me.btnOpenNew2.Size = New System.Drawing.Size(17, 24)
        Me.btnOpenNew2.TabIndex = 4
        Me.btnOpenNew2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tt1.SetToolTip(Me.btnOpenNew2, "Open in bigger window")
        Me.btnOpenNew2.UseVisualStyleBackColor = False
        '
        'lb2
        '
        Me.lb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.ForeColor = System.Drawing.Color.DimGray
        Me.lb2.Image = CType(resources.GetObject("lb2.Image"), System.Drawing.Image)
        Me.lb2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb2.Location = New System.Drawing.Point(3, 3)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(135, 17)
        Me.lb2.TabIndex = 1
        Me.lb2.Text = "Last visited"
        Me.lb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pn3
        '
        Me.pn3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn3.Controls.Add(Me.pnInside3)
        Me.pn3.Controls.Add(Me.Panel15)
        Me.pn3.Controls.Add(Me.pnBookMarksH)
        Me.pn3.Location = New System.Drawing.Point(427, 4)
        Me.pn3.Name = "pn3"
        Me.pn3.Size = New System.Drawing.Size(206, 199)
        Me.pn3.TabIndex = 8
        '
        'pnInside3
        '
        Me.pnInside3.Controls.Add(Me.btnShowFav)
        Me.pnInside3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside3.Location = New System.Drawing.Point(0, 26)
        Me.pnInside3.Name = "pnInside3"
        Me.pnInside3.Size = New System.Drawing.Size(204, 149)
        Me.pnInside3.TabIndex = 4
        '
        'btnShowFav
        '
        Me.btnShowFav.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnShowFav.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShowFav.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowFav.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowFav.ForeColor = System.Drawing.Color.Transparent
        Me.btnShowFav.Image = CType(resources.GetObject("btnShowFav.Image"), System.Drawing.Image)
        Me.btnShowFav.Location = New System.Drawing.Point(187, 0)
        Me.btnShowFav.Name = "btnShowFav"
        Me.btnShowFav.Size = New System.Drawing.Size(17, 149)
        Me.btnShowFav.TabIndex = 9
        Me.btnShowFav.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.lbl3)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel15.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel15.Location = New System.Drawing.Point(0, 175)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(204, 22)
        Me.Panel15.TabIndex = 3
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl3.Location = New System.Drawing.Point(0, 0)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(202, 20)
        Me.lbl3.TabIndex = 1
        Me.lbl3.TabStop = True
        Me.lbl3.Text = "More..."
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnBookMarksH
        '
        Me.pnBookMarksH.BackColor = System.Drawing.SystemColors.Info
        Me.pnBookMarksH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnBookMarksH.Controls.Add(Me.btnOpenNew3)
        Me.pnBookMarksH.Controls.Add(Me.lb3)
        Me.pnBookMarksH.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnBookMarksH.Location = New System.Drawing.Point(0, 0)
        Me.pnBookMarksH.Name = "pnBookMarksH"
        Me.pnBookMarksH.Size = New System.Drawing.Size(204, 26)
        Me.pnBookMarksH.TabIndex = 1
        '
        'btnOpenNew3
        '
        Me.btnOpenNew3.BackColor = System.Drawing.SystemColors.HighlightText
        Me.btnOpenNew3.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew3.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew3.Image = CType(resources.GetObject("btnOpenNew3.Image"), System.Drawing.Image)
        Me.btnOpenNew3.Location = New System.Drawing.Point(185, 0)
        Me.btnOpenNew3.Name = "btnOpenNew3"
        Me.btnOpenNew3.Size = New System.Drawing.Size(17, 24)
        Me.btnOpenNew3.TabIndex = 4
        Me.btnOpenNew3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tt1.SetToolTip(Me.btnOpenNew3, "Open in bigger window")
        Me.btnOpenNew3.UseVisualStyleBackColor = False
        '
        'lb3
        '
        Me.lb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb3.ForeColor = System.Drawing.Color.DimGray
        Me.lb3.Image = CType(resources.GetObject("lb3.Image"), System.Drawing.Image)
        Me.lb3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb3.Location = New System.Drawing.Point(3, 3)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(128, 17)
        Me.lb3.TabIndex = 1
        Me.lb3.Text = "Bookmarks"
        Me.lb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.lv3)
        Me.Panel28.Controls.Add(Me.Panel29)
        Me.Panel28.Location = New System.Drawing.Point(427, 4)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(206, 199)
        Me.Panel28.TabIndex = 9
        '
        'lv3
        '
        Me.lv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv3.LargeImageList = Me.imgList
        Me.lv3.Location = New System.Drawing.Point(0, 26)
        Me.lv3.Name = "lv3"
        Me.lv3.Size = New System.Drawing.Size(204, 171)
        Me.lv3.SmallImageList = Me.imgList
        Me.lv3.TabIndex = 1
        Me.lv3.UseCompatibleStateImageBehavior = False
        Me.lv3.View = System.Windows.Forms.View.List
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.SystemColors.Info
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.btnDelete3)
        Me.Panel29.Controls.Add(Me.lb9)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel29.Location = New System.Drawing.Point(0, 0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(204, 26)
        Me.Panel29.TabIndex = 0
        '
        'btnDelete3
        '
        Me.btnDelete3.BackColor = System.Drawing.Color.White
        Me.btnDelete3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete3.Image = CType(resources.GetObject("btnDelete3.Image"), System.Drawing.Image)
        Me.btnDelete3.Location = New System.Drawing.Point(179, 2)
        Me.btnDelete3.Name = "btnDelete3"
        Me.btnDelete3.Size = New System.Drawing.Size(DISABLE_SOUNDS, DISABLE_SOUNDS)
        Me.btnDelete3.TabIndex = 4
        Me.btnDelete3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete3.UseVisualStyleBackColor = False
        '
        'lb9
        '
        Me.lb9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb9.ForeColor = System.Drawing.Color.DimGray
        Me.lb9.Image = CType(resources.GetObject("lb9.Image"), System.Drawing.Image)
        Me.lb9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb9.Location = New System.Drawing.Point(3, 4)
        Me.lb9.Name = "lb9"
        Me.lb9.Size = New System.Drawing.Size(128, 17)
        Me.lb9.TabIndex = 2
        Me.lb9.Text = "Bookmarks"
        Me.lb9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.lv2)
        Me.Panel14.Controls.Add(Me.Panel27)
        Me.Panel14.Location = New System.Drawing.Point(219, 4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(206, 199)
        Me.Panel14.TabIndex = 8
        '
        'lv2
        '
        Me.lv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv2.LargeImageList = Me.imgList
        Me.lv2.Location = New System.Drawing.Point(0, 26)
        Me.lv2.Name = "lv2"
        Me.lv2.Size = New System.Drawing.Size(204, 171)
        Me.lv2.SmallImageList = Me.imgList
        Me.lv2.TabIndex = 1
        Me.lv2.UseCompatibleStateImageBehavior = False
        Me.lv2.View = System.Windows.Forms.View.List
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.SystemColors.Info
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.btnDelete2)
        Me.Panel27.Controls.Add(Me.lb8)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel27.Location = New System.Drawing.Point(0, 0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(204, 26)
        Me.Panel27.TabIndex = 0
        '
        'btnDelete2
        '
        Me.btnDelete2.BackColor = System.Drawing.Color.White
        Me.btnDelete2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete2.Image = CType(resources.GetObject("btnDelete2.Image"), System.Drawing.Image)
        Me.btnDelete2.Location = New System.Drawing.Point(179, 2)
        Me.btnDelete2.Name = "btnDelete2"
        Me.btnDelete2.Size = New System.Drawing.Size(DISABLE_SOUNDS, DISABLE_SOUNDS)
        Me.btnDelete2.TabIndex = 4
        Me.btnDelete2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete2.UseVisualStyleBackColor = False
        '
        'lb8
        '
        Me.lb8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb8.ForeColor = System.Drawing.Color.DimGray
        Me.lb8.Image = CType(resources.GetObject("lb8.Image"), System.Drawing.Image)
        Me.lb8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb8.Location = New System.Drawing.Point(8, 4)
        Me.lb8.Name = "lb8"
        Me.lb8.Size = New System.Drawing.Size(131, 17)
        Me.lb8.TabIndex = 2
        Me.lb8.Text = "Last visited"
        Me.lb8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.lv1)
        Me.Panel11.Controls.Add(Me.Panel25)
        Me.Panel11.Location = New System.Drawing.Point(10, 4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(206, 199)
        Me.Panel11.TabIndex = 7
        '
        'lv1
        '
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.FullRowSelect = True
        Me.lv1.LargeImageList = Me.imgList
        Me.lv1.Location = New System.Drawing.Point(0, 26)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(204, 171)
        Me.lv1.SmallImageList = Me.imgList
        Me.lv1.TabIndex = 1
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.List
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.SystemColors.Info
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.btnDelete1)
        Me.Panel25.Controls.Add(Me.lb7)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(204, 26)
        Me.Panel25.TabIndex = 0
        '
        'btnDelete1
        '
        Me.btnDelete1.BackColor = System.Drawing.Color.White
        Me.btnDelete1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete1.Image = CType(resources.GetObject("btnDelete1.Image"), System.Drawing.Image)
        Me.btnDelete1.Location = New System.Drawing.Point(178, 2)
        Me.btnDelete1.Name = "btnDelete1"
        Me.btnDelete1.Size = New System.Drawing.Size(DISABLE_SOUNDS, DISABLE_SOUNDS)
        Me.btnDelete1.TabIndex = 3
        Me.btnDelete1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete1.UseVisualStyleBackColor = False
        '
        'lb7
        '
        Me.lb7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb7.ForeColor = System.Drawing.Color.DimGray
        Me.lb7.Image = CType(resources.GetObject("lb7.Image"), System.Drawing.Image)
        Me.lb7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb7.Location = New System.Drawing.Point(6, 2)
        Me.lb7.Name = "lb7"
        Me.lb7.Size = New System.Drawing.Size(134, 20)
        Me.lb7.TabIndex = 0
        Me.lb7.Text = "Most visited"
        Me.lb7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsBottomMenu
        '
        Me.tsBottomMenu.AutoSize = False
        Me.tsBottomMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsBottomMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsBottomMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCloseV, Me.tsbtnHorizontalMode, Me.tsbtnShowAsV, Me.tsHidemeV})
        Me.tsBottomMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsBottomMenu.Name = "tsBottomMenu"
        Me.tsBottomMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsBottomMenu.Size = New System.Drawing.Size(35, 528)
        Me.tsBottomMenu.TabIndex = 12
        '
        'tsbtnCloseV
        '
        Me.tsbtnCloseV.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCloseV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCloseV.Image = CType(resources.GetObject("tsbtnCloseV.Image"), System.Drawing.Image)
        Me.tsbtnCloseV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCloseV.Name = "tsbtnCloseV"
        Me.tsbtnCloseV.Size = New System.Drawing.Size(33, 20)
        Me.tsbtnCloseV.Text = "Close"
        '
        'tsbtnHorizontalMode
        '
        Me.tsbtnHorizontalMode.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnHorizontalMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnHorizontalMode.Image = CType(resources.GetObject("tsbtnHorizontalMode.Image"), System.Drawing.Image)
        Me.tsbtnHorizontalMode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnHorizontalMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHorizontalMode.Name = "tsbtnHorizontalMode"
        Me.tsbtnHorizontalMode.Size = New System.Drawing.Size(33, 13)
        Me.tsbtnHorizontalMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnHorizontalMode.ToolTipText = "Show in horizontal mode"
        '
        'tsbtnShowAsV
        '
        Me.tsbtnShowAsV.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnShowAsV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShowAsV.Image = CType(resources.GetObject("tsbtnShowAsV.Image"), System.Drawing.Image)
        Me.tsbtnShowAsV.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnShowAsV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnShowAsV.Name = "tsbtnShowAsV"
        Me.tsbtnShowAsV.Size = New System.Drawing.Size(33, 20)
        Me.tsbtnShowAsV.Text = "View as list"
        Me.tsbtnShowAsV.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbtnShowAsV.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        Me.tsbtnShowAsV.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tsHidemeV
        '
        Me.tsHidemeV.ForeColor = System.Drawing.SystemColors.Highlight
        Me.tsHidemeV.IsLink = True
        Me.tsHidemeV.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.tsHidemeV.Name = "tsHidemeV"
        Me.tsHidemeV.Size = New System.Drawing.Size(33, 52)
        Me.tsHidemeV.Text = "Hide me"
        Me.tsHidemeV.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'scVertical
        '
        Me.scVertical.Location = New System.Drawing.Point(38, 0)
        Me.scVertical.Name = "scVertical"
        '
        'scVertical.Panel1
        '
        Me.scVertical.Panel1.Controls.Add(Me.pn4)
        Me.scVertical.Panel1.Controls.Add(Me.pn6)
        Me.scVertical.Panel1.Controls.Add(Me.pn5)
        '
        'scVertical.Panel2
        '
        Me.scVertical.Panel2.Controls.Add(Me.Panel13)
        Me.scVertical.Panel2.Controls.Add(Me.Panel24)
        Me.scVertical.Panel2.Controls.Add(Me.Panel10)
        Me.scVertical.Size = New System.Drawing.Size(605, 521)
        Me.scVertical.SplitterDistance = 208
        Me.scVertical.TabIndex = 13
        '
        'pn4
        '
        Me.pn4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn4.Controls.Add(Me.pnInside4)
        Me.pn4.Controls.Add(Me.Panel8)
        Me.pn4.Controls.Add(Me.Panel9)
        Me.pn4.Location = New System.Drawing.Point(5, 2)
        Me.pn4.Name = "pn4"
        Me.pn4.Size = New System.Drawing.Size(199, 166)
        Me.pn4.TabIndex = 16
        '
        'pnInside4
        '
        Me.pnInside4.Controls.Add(Me.g1)
        Me.pnInside4.Controls.Add(Me.btnShowMostV)
        Me.pnInside4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside4.Location = New System.Drawing.Point(0, 26)
        Me.pnInside4.Name = "pnInside4"
        Me.pnInside4.Size = New System.Drawing.Size(197, 116)
        Me.pnInside4.TabIndex = 3
        '
        'g1
        '
        Me.g1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g1.Location = New System.Drawing.Point(0, 0)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(180, 116)
        Me.g1.TabIndex = 3
        Me.g1.UseHttpActivityObserver = False
        '
        'btnShowMostV
        '
        Me.btnShowMostV.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnShowMostV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShowMostV.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowMostV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowMostV.ForeColor = System.Drawing.Color.Transparent
        Me.btnShowMostV.Image = CType(resources.GetObject("btnShowMostV.Image"), System.Drawing.Image)
        Me.btnShowMostV.Location = New System.Drawing.Point(180, 0)
        Me.btnShowMostV.Name = "btnShowMostV"
        Me.btnShowMostV.Size = New System.Drawing.Size(17, 116)
        Me.btnShowMostV.TabIndex = 2
        Me.btnShowMostV.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.lbl4)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 142)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(197, 22)
        Me.Panel8.TabIndex = 1
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl4.Location = New System.Drawing.Point(0, 0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(195, 20)
        Me.lbl4.TabIndex = 0
        Me.lbl4.TabStop = True
        Me.lbl4.Text = "More..."
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Info
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.btnOpenNew4)
        Me.Panel9.Controls.Add(Me.lb4)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(197, 26)
        Me.Panel9.TabIndex = 0
        '
        'btnOpenNew4
        '
        Me.btnOpenNew4.BackColor = System.Drawing.SystemColors.HighlightText
        Me.btnOpenNew4.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew4.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew4.Image = CType(resources.GetObject("btnOpenNew4.Image"), System.Drawing.Image)
        Me.btnOpenNew4.Location = New System.Drawing.Point(178, 0)
        Me.btnOpenNew4.Name = "btnOpenNew4"
        Me.btnOpenNew4.Size = New System.Drawing.Size(17, 24)
        Me.btnOpenNew4.TabIndex = 4
        Me.btnOpenNew4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tt1.SetToolTip(Me.btnOpenNew4, "Open in bigger window")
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
        Me.lb4.Size = New System.Drawing.Size(119, 20)
        Me.lb4.TabIndex = 3
        Me.lb4.Text = "Most visited"
        Me.lb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pn6
        '
        Me.pn6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn6.Controls.Add(Me.pnInside6)
        Me.pn6.Controls.Add(Me.Panel2)
        Me.pn6.Controls.Add(Me.Panel3)
        Me.pn6.Location = New System.Drawing.Point(5, 336)
        Me.pn6.Name = "pn6"
        Me.pn6.Size = New System.Drawing.Size(199, 178)
        Me.pn6.TabIndex = 15
        '
        'pnInside6
        '
        Me.pnInside6.Controls.Add(Me.GeckoWebBrowser2)
        Me.pnInside6.Controls.Add(Me.btnFavV)
        Me.pnInside6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside6.Location = New System.Drawing.Point(0, 26)
        Me.pnInside6.Name = "pnInside6"
        Me.pnInside6.Size = New System.Drawing.Size(197, 128)
        Me.pnInside6.TabIndex = 4
        '
        'GeckoWebBrowser2
        '
        Me.GeckoWebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeckoWebBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.GeckoWebBrowser2.Name = "GeckoWebBrowser2"
        Me.GeckoWebBrowser2.Size = New System.Drawing.Size(180, 128)
        Me.GeckoWebBrowser2.TabIndex = 10
        Me.GeckoWebBrowser2.UseHttpActivityObserver = False
        '
        'btnFavV
        '
        Me.btnFavV.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnFavV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFavV.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFavV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFavV.ForeColor = System.Drawing.Color.Transparent
        Me.btnFavV.Image = CType(resources.GetObject("btnFavV.Image"), System.Drawing.Image)
        Me.btnFavV.Location = New System.Drawing.Point(180, 0)
        Me.btnFavV.Name = "btnFavV"
        Me.btnFavV.Size = New System.Drawing.Size(17, 128)
        Me.btnFavV.TabIndex = 9
        Me.btnFavV.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lbl6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel2.Location = New System.Drawing.Point(0, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(197, 22)
        Me.Panel2.TabIndex = 3
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl6.Location = New System.Drawing.Point(0, 0)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(195, 20)
        Me.lbl6.TabIndex = 1
        Me.lbl6.TabStop = True
        Me.lbl6.Text = "More..."
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Info
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnOpenNew6)
        Me.Panel3.Controls.Add(Me.lb6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(197, 26)
        Me.Panel3.TabIndex = 1
        '
        'btnOpenNew6
        '
        Me.btnOpenNew6.BackColor = System.Drawing.SystemColors.HighlightText
        Me.btnOpenNew6.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew6.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew6.Image = CType(resources.GetObject("btnOpenNew6.Image"), System.Drawing.Image)
        Me.btnOpenNew6.Location = New System.Drawing.Point(178, 0)
        Me.btnOpenNew6.Name = "btnOpenNew6"
        Me.btnOpenNew6.Size = New System.Drawing.Size(17, 24)
        Me.btnOpenNew6.TabIndex = 11
        Me.btnOpenNew6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tt1.SetToolTip(Me.btnOpenNew6, "Open in bigger window")
        Me.btnOpenNew6.UseVisualStyleBackColor = False
        '
        'lb6
        '
        Me.lb6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb6.ForeColor = System.Drawing.Color.DimGray
        Me.lb6.Image = CType(resources.GetObject("lb6.Image"), System.Drawing.Image)
        Me.lb6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb6.Location = New System.Drawing.Point(5, 4)
        Me.lb6.Name = "lb6"
        Me.lb6.Size = New System.Drawing.Size(117, 17)
        Me.lb6.TabIndex = 10
        Me.lb6.Text = "Bookmarks"
        Me.lb6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pn5
        '
        Me.pn5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn5.Controls.Add(Me.pnInside5)
        Me.pn5.Controls.Add(Me.Panel5)
        Me.pn5.Controls.Add(Me.Panel6)
        Me.pn5.Location = New System.Drawing.Point(6, 170)
        Me.pn5.Name = "pn5"
        Me.pn5.Size = New System.Drawing.Size(198, 163)
        Me.pn5.TabIndex = 10
        '
        'pnInside5
        '
        Me.pnInside5.Controls.Add(Me.GeckoWebBrowser1)
        Me.pnInside5.Controls.Add(Me.btnLastV)
        Me.pnInside5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside5.Location = New System.Drawing.Point(0, 26)
        Me.pnInside5.Name = "pnInside5"
        Me.pnInside5.Size = New System.Drawing.Size(196, 113)
        Me.pnInside5.TabIndex = 3
        '
        'GeckoWebBrowser1
        '
        Me.GeckoWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeckoWebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.GeckoWebBrowser1.Name = "GeckoWebBrowser1"
        Me.GeckoWebBrowser1.Size = New System.Drawing.Size(178, 113)
        Me.GeckoWebBrowser1.TabIndex = 3
        Me.GeckoWebBrowser1.UseHttpActivityObserver = False
        '
        'btnLastV
        '
        Me.btnLastV.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnLastV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLastV.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnLastV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLastV.ForeColor = System.Drawing.Color.Transparent
        Me.btnLastV.Image = CType(resources.GetObject("btnLastV.Image"), System.Drawing.Image)
        Me.btnLastV.Location = New System.Drawing.Point(178, 0)
        Me.btnLastV.Name = "btnLastV"
        Me.btnLastV.Size = New System.Drawing.Size(18, 113)
        Me.btnLastV.TabIndex = 2
        Me.btnLastV.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lbl5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 139)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(196, 22)
        Me.Panel5.TabIndex = 2
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl5.Location = New System.Drawing.Point(0, 0)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(194, 20)
        Me.lbl5.TabIndex = 1
        Me.lbl5.TabStop = True
        Me.lbl5.Text = "More..."
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Info
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnOpenNew5)
        Me.Panel6.Controls.Add(Me.lb5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(196, 26)
        Me.Panel6.TabIndex = 1
        '
        'btnOpenNew5
        '
        Me.btnOpenNew5.BackColor = System.Drawing.SystemColors.HighlightText
        Me.btnOpenNew5.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpenNew5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpenNew5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenNew5.ForeColor = System.Drawing.Color.White
        Me.btnOpenNew5.Image = CType(resources.GetObject("btnOpenNew5.Image"), System.Drawing.Image)
        Me.btnOpenNew5.Location = New System.Drawing.Point(177, 0)
        Me.btnOpenNew5.Name = "btnOpenNew5"
        Me.btnOpenNew5.Size = New System.Drawing.Size(17, 24)
        Me.btnOpenNew5.TabIndex = 4
        Me.btnOpenNew5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tt1.SetToolTip(Me.btnOpenNew5, "Open in bigger window")
        Me.btnOpenNew5.UseVisualStyleBackColor = False
        '
        'lb5
        '
        Me.lb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb5.ForeColor = System.Drawing.Color.DimGray
        Me.lb5.Image = CType(resources.GetObject("lb5.Image"), System.Drawing.Image)
        Me.lb5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb5.Location = New System.Drawing.Point(4, 3)
        Me.lb5.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.lb5.Name = "lb5"
        Me.lb5.Size = New System.Drawing.Size(119, 17)
        Me.lb5.TabIndex = 3
        Me.lb5.Text = "Last visited"
        Me.lb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.lv5)
        Me.Panel13.Controls.Add(Me.Panel23)
        Me.Panel13.Location = New System.Drawing.Point(3, 170)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(198, 165)
        Me.Panel13.TabIndex = 16
        '
        'lv5
        '
        Me.lv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv5.LargeImageList = Me.imgList
        Me.lv5.Location = New System.Drawing.Point(0, 26)
        Me.lv5.Name = "lv5"
        Me.lv5.Size = New System.Drawing.Size(196, 137)
        Me.lv5.SmallImageList = Me.imgList
        Me.lv5.TabIndex = 3
        Me.lv5.UseCompatibleStateImageBehavior = False
        Me.lv5.View = System.Windows.Forms.View.List
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.SystemColors.Info
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.btnDelete5)
        Me.Panel23.Controls.Add(Me.lb11)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Location = New System.Drawing.Point(0, 0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(196, 26)
        Me.Panel23.TabIndex = 1
        '
        'btnDelete5
        '
        Me.btnDelete5.BackColor = System.Drawing.Color.White
        Me.btnDelete5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete5.Image = CType(resources.GetObject("btnDelete5.Image"), System.Drawing.Image)
        Me.btnDelete5.Location = New System.Drawing.Point(171, 1)
        Me.btnDelete5.Name = "btnDelete5"
        Me.btnDelete5.Size = New System.Drawing.Size(DISABLE_SOUNDS, DISABLE_SOUNDS)
        Me.btnDelete5.TabIndex = 5
        Me.btnDelete5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete5.UseVisualStyleBackColor = False
        '
        'lb11
        '
        Me.lb11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb11.ForeColor = System.Drawing.Color.DimGray
        Me.lb11.Image = CType(resources.GetObject("lb11.Image"), System.Drawing.Image)
        Me.lb11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb11.Location = New System.Drawing.Point(4, 3)
        Me.lb11.Name = "lb11"
        Me.lb11.Size = New System.Drawing.Size(132, 17)
        Me.lb11.TabIndex = 3
        Me.lb11.Text = "Last visited"
        Me.lb11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.lv6)
        Me.Panel24.Controls.Add(Me.Panel26)
        Me.Panel24.Location = New System.Drawing.Point(3, 337)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(197, 177)
        Me.Panel24.TabIndex = 16
        '
        'lv6
        '
        Me.lv6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv6.LargeImageList = Me.imgList
        Me.lv6.Location = New System.Drawing.Point(0, 26)
        Me.lv6.Name = "lv6"
        Me.lv6.Size = New System.Drawing.Size(195, 149)
        Me.lv6.SmallImageList = Me.imgList
        Me.lv6.TabIndex = 4
        Me.lv6.UseCompatibleStateImageBehavior = False
        Me.lv6.View = System.Windows.Forms.View.List
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.SystemColors.Info
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.btnDelete6)
        Me.Panel26.Controls.Add(Me.lb12)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(195, 26)
        Me.Panel26.TabIndex = 1
        '
        'btnDelete6
        '
        Me.btnDelete6.BackColor = System.Drawing.Color.White
        Me.btnDelete6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete6.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete6.Image = CType(resources.GetObject("btnDelete6.Image"), System.Drawing.Image)
        Me.btnDelete6.Location = New System.Drawing.Point(170, 1)
        Me.btnDelete6.Name = "btnDelete6"
        Me.btnDelete6.Size = New System.Drawing.Size(DISABLE_SOUNDS, DISABLE_SOUNDS)
        Me.btnDelete6.TabIndex = 11
        Me.btnDelete6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete6.UseVisualStyleBackColor = False
        '
        'lb12
        '
        Me.lb12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb12.ForeColor = System.Drawing.Color.DimGray
        Me.lb12.Image = CType(resources.GetObject("lb12.Image"), System.Drawing.Image)
        Me.lb12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb12.Location = New System.Drawing.Point(5, 4)
        Me.lb12.Name = "lb12"
        Me.lb12.Size = New System.Drawing.Size(131, 17)
        Me.lb12.TabIndex = 10
        Me.lb12.Text = "Bookmarks"
        Me.lb12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.lv4)
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Location = New System.Drawing.Point(2, 1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(199, 168)
        Me.Panel10.TabIndex = 15
        '
        'lv4
        '
        Me.lv4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv4.LargeImageList = Me.imgList
        Me.lv4.Location = New System.Drawing.Point(0, 26)
        Me.lv4.Name = "lv4"
        Me.lv4.Size = New System.Drawing.Size(197, 140)
        Me.lv4.SmallImageList = Me.imgList
        Me.lv4.TabIndex = 2
        Me.lv4.UseCompatibleStateImageBehavior = False
        Me.lv4.View = System.Windows.Forms.View.List
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Info
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.btnDelete4)
        Me.Panel12.Controls.Add(Me.lb10)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(197, 26)
        Me.Panel12.TabIndex = 0
        '
        'btnDelete4
        '
        Me.btnDelete4.BackColor = System.Drawing.Color.White
        Me.btnDelete4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnDelete4.Image = CType(resources.GetObject("btnDelete4.Image"), System.Drawing.Image)
        Me.btnDelete4.Location = New System.Drawing.Point(172, 2)
        Me.btnDelete4.Name = "btnDelete4"
        Me.btnDelete4.Size = New System.Drawing.Size(DISABLE_SOUNDS, DISABLE_SOUNDS)
        Me.btnDelete4.TabIndex = 4
        Me.btnDelete4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete4.UseVisualStyleBackColor = False
        '
        'lb10
        '
        Me.lb10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb10.ForeColor = System.Drawing.Color.DimGray
        Me.lb10.Image = CType(resources.GetObject("lb10.Image"), System.Drawing.Image)
        Me.lb10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb10.Location = New System.Drawing.Point(5, 2)
        Me.lb10.Name = "lb10"
        Me.lb10.Size = New System.Drawing.Size(132, 20)
        Me.lb10.TabIndex = 3
        Me.lb10.Text = "Most visited"
        Me.lb10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cMenuLv
        '
        Me.cMenuLv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenNewTabToolStripMenuItem, Me.ToolStripSeparator1, Me.AddToBookmarksToolStripMenuItem, Me.AddToGroupsToolStripMenuItem})
        Me.cMenuLv.Name = "cMenuLv"
        Me.cMenuLv.Size = New System.Drawing.Size(173, 98)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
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
        'ShowGalery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.scShow)
        Me.Name = "ShowGalery"
        Me.Size = New System.Drawing.Size(467, 528)
        Me.scShow.Panel1.ResumeLayout(False)
        Me.scShow.Panel1.PerformLayout()
        Me.scShow.Panel2.ResumeLayout(False)
        CType(Me.scShow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scShow.ResumeLayout(False)
        Me.tsTopMenu.ResumeLayout(False)
        Me.tsTopMenu.PerformLayout()
        Me.scHorizontal.Panel1.ResumeLayout(False)
        Me.scHorizontal.Panel2.ResumeLayout(False)
        CType(Me.scHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scHorizontal.ResumeLayout(False)
        Me.pn1.ResumeLayout(False)
        Me.pnInside1.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.pnMostH.ResumeLayout(False)
        Me.pn2.ResumeLayout(False)
        Me.pnInside2.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.pnLastH.ResumeLayout(False)
        Me.pn3.ResumeLayout(False)
        Me.pnInside3.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.pnBookMarksH.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.tsBottomMenu.ResumeLayout(False)
        Me.tsBottomMenu.PerformLayout()
        Me.scVertical.Panel1.ResumeLayout(False)
        Me.scVertical.Panel2.ResumeLayout(False)
        CType(Me.scVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scVertical.ResumeLayout(False)
        Me.pn4.ResumeLayout(False)
        Me.pnInside4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.pn6.ResumeLayout(False)
        Me.pnInside6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pn5.ResumeLayout(False)
        Me.pnInside5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.cMenuLv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
