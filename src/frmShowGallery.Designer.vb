<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowGallery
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowGallery))
        Me.pnMain = New System.Windows.Forms.Panel()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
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
        Me.cMenuLv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnMain.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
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
        'pnMain
        '
        Me.pnMain.Controls.Add(Me.sc1)
        Me.pnMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMain.Location = New System.Drawing.Point(0, 0)
        Me.pnMain.Name = "pnMain"
        Me.pnMain.Size = New System.Drawing.Size(527, 581)
        Me.pnMain.TabIndex = 0
        '
        'sc1
        '
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.Location = New System.Drawing.Point(0, 0)
        Me.sc1.Name = "sc1"
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.Controls.Add(Me.pn4)
        Me.sc1.Panel1.Controls.Add(Me.pn6)
        Me.sc1.Panel1.Controls.Add(Me.pn5)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.Panel13)
        Me.sc1.Panel2.Controls.Add(Me.Panel24)
        Me.sc1.Panel2.Controls.Add(Me.Panel10)
        Me.sc1.Size = New System.Drawing.Size(527, 581)
        Me.sc1.SplitterDistance = 270
        Me.sc1.TabIndex = 0
        '
        'pn4
        '
        Me.pn4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn4.Controls.Add(Me.pnInside4)
        Me.pn4.Controls.Add(Me.Panel8)
        Me.pn4.Controls.Add(Me.Panel9)
        Me.pn4.Location = New System.Drawing.Point(12, 16)
        Me.pn4.Name = "pn4"
        Me.pn4.Size = New System.Drawing.Size(242, 166)
        Me.pn4.TabIndex = 19
        '
        'pnInside4
        '
        Me.pnInside4.Controls.Add(Me.g1)
        Me.pnInside4.Controls.Add(Me.btnShowMostV)
        Me.pnInside4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside4.Location = New System.Drawing.Point(0, 26)
        Me.pnInside4.Name = "pnInside4"
        Me.pnInside4.Size = New System.Drawing.Size(240, 116)
        Me.pnInside4.TabIndex = 3
        '
        'g1
        '
        Me.g1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g1.Location = New System.Drawing.Point(0, 0)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(223, 116)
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
        Me.btnShowMostV.Location = New System.Drawing.Point(223, 0)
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
        Me.Panel8.Size = New System.Drawing.Size(240, 22)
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
        Me.lbl4.Size = New System.Drawing.Size(238, 20)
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
        Me.Panel9.Size = New System.Drawing.Size(240, 26)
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
        Me.btnOpenNew4.Location = New System.Drawing.Point(221, 0)
        Me.btnOpenNew4.Name = "btnOpenNew4"
        Me.btnOpenNew4.Size = New System.Drawing.Size(17, 24)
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
        Me.pn6.Location = New System.Drawing.Point(12, 380)
        Me.pn6.Name = "pn6"
        Me.pn6.Size = New System.Drawing.Size(242, 178)
        Me.pn6.TabIndex = 18
        '
        'pnInside6
        '
        Me.pnInside6.Controls.Add(Me.GeckoWebBrowser2)
        Me.pnInside6.Controls.Add(Me.btnFavV)
        Me.pnInside6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside6.Location = New System.Drawing.Point(0, 26)
        Me.pnInside6.Name = "pnInside6"
        Me.pnInside6.Size = New System.Drawing.Size(240, 128)
        Me.pnInside6.TabIndex = 4
        '
        'GeckoWebBrowser2
        '
        Me.GeckoWebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeckoWebBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.GeckoWebBrowser2.Name = "GeckoWebBrowser2"
        Me.GeckoWebBrowser2.Size = New System.Drawing.Size(223, 128)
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
        Me.btnFavV.Location = New System.Drawing.Point(223, 0)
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
        Me.Panel2.Size = New System.Drawing.Size(240, 22)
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
        Me.lbl6.Size = New System.Drawing.Size(238, 20)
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
        Me.Panel3.Size = New System.Drawing.Size(240, 26)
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
        Me.btnOpenNew6.Location = New System.Drawing.Point(221, 0)
        Me.btnOpenNew6.Name = "btnOpenNew6"
        Me.btnOpenNew6.Size = New System.Drawing.Size(17, 24)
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
        Me.pn5.Location = New System.Drawing.Point(12, 202)
        Me.pn5.Name = "pn5"
        Me.pn5.Size = New System.Drawing.Size(242, 163)
        Me.pn5.TabIndex = 17
        '
        'pnInside5
        '
        Me.pnInside5.Controls.Add(Me.GeckoWebBrowser1)
        Me.pnInside5.Controls.Add(Me.btnLastV)
        Me.pnInside5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnInside5.Location = New System.Drawing.Point(0, 26)
        Me.pnInside5.Name = "pnInside5"
        Me.pnInside5.Size = New System.Drawing.Size(240, 113)
        Me.pnInside5.TabIndex = 3
        '
        'GeckoWebBrowser1
        '
        Me.GeckoWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeckoWebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.GeckoWebBrowser1.Name = "GeckoWebBrowser1"
        Me.GeckoWebBrowser1.Size = New System.Drawing.Size(222, 113)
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
        Me.btnLastV.Location = New System.Drawing.Point(222, 0)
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
        Me.Panel5.Size = New System.Drawing.Size(240, 22)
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
        Me.lbl5.Size = New System.Drawing.Size(238, 20)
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
        Me.Panel6.Size = New System.Drawing.Size(240, 26)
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
        Me.btnOpenNew5.Location = New System.Drawing.Point(221, 0)
        Me.btnOpenNew5.Name = "btnOpenNew5"
        Me.btnOpenNew5.Size = New System.Drawing.Size(17, 24)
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
        Me.Panel13.Location = New System.Drawing.Point(16, 203)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(226, 165)
        Me.Panel13.TabIndex = 19
        '
        'lv5
        '
        Me.lv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv5.Location = New System.Drawing.Point(0, 26)
        Me.lv5.Name = "lv5"
        Me.lv5.Size = New System.Drawing.Size(224, 137)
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
        Me.Panel23.Size = New System.Drawing.Size(224, 26)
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
        Me.btnDelete5.Size = New System.Drawing.Size(21, 21)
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
        Me.Panel24.Location = New System.Drawing.Point(17, 385)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(224, 177)
        Me.Panel24.TabIndex = 18
        '
        'lv6
        '
        Me.lv6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv6.Location = New System.Drawing.Point(0, 26)
        Me.lv6.Name = "lv6"
        Me.lv6.Size = New System.Drawing.Size(222, 149)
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
        Me.Panel26.Size = New System.Drawing.Size(222, 26)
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
        Me.btnDelete6.Size = New System.Drawing.Size(21, 21)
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
        Me.Panel10.Location = New System.Drawing.Point(15, 17)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(227, 168)
        Me.Panel10.TabIndex = 17
        '
        'lv4
        '
        Me.lv4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv4.Location = New System.Drawing.Point(0, 26)
        Me.lv4.Name = "lv4"
        Me.lv4.Size = New System.Drawing.Size(225, 140)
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
        Me.Panel12.Size = New System.Drawing.Size(225, 26)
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
        Me.btnDelete4.Size = New System.Drawing.Size(21, 21)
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
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmShowGallery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 581)
        Me.Controls.Add(Me.pnMain)
        Me.Name = "frmShowGallery"
        Me.Text = "frmShowGallery"
        Me.pnMain.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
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

    Friend WithEvents pnMain As System.Windows.Forms.Panel
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents lv5 As System.Windows.Forms.ListView
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete5 As System.Windows.Forms.Button
    Friend WithEvents lb11 As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents lv6 As System.Windows.Forms.ListView
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete6 As System.Windows.Forms.Button
    Friend WithEvents lb12 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents lv4 As System.Windows.Forms.ListView
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete4 As System.Windows.Forms.Button
    Friend WithEvents lb10 As System.Windows.Forms.Label
    Friend WithEvents pn4 As System.Windows.Forms.Panel
    Friend WithEvents pnInside4 As System.Windows.Forms.Panel
    Friend WithEvents g1 As Gecko.GeckoWebBrowser
    Friend WithEvents btnShowMostV As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lbl4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnOpenNew4 As System.Windows.Forms.Button
    Friend WithEvents lb4 As System.Windows.Forms.Label
    Friend WithEvents pn6 As System.Windows.Forms.Panel
    Friend WithEvents pnInside6 As System.Windows.Forms.Panel
    Friend WithEvents GeckoWebBrowser2 As Gecko.GeckoWebBrowser
    Friend WithEvents btnFavV As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnOpenNew6 As System.Windows.Forms.Button
    Friend WithEvents lb6 As System.Windows.Forms.Label
    Friend WithEvents pn5 As System.Windows.Forms.Panel
    Friend WithEvents pnInside5 As System.Windows.Forms.Panel
    Friend WithEvents GeckoWebBrowser1 As Gecko.GeckoWebBrowser
    Friend WithEvents btnLastV As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbl5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnOpenNew5 As System.Windows.Forms.Button
    Friend WithEvents lb5 As System.Windows.Forms.Label
    Friend WithEvents cMenuLv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddToBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents imgList As System.Windows.Forms.ImageList
End Class
