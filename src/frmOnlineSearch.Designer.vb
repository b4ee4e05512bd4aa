<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnlineSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOnlineSearch))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Today", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Yesterday", System.Windows.Forms.HorizontalAlignment.Left)
        Me.tsLoadhistory = New System.Windows.Forms.ToolStrip()
        Me.imgListLv = New System.Windows.Forms.ImageList(Me.components)
        Me.cMenuTs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OnlyTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlyImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextAndImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenuLv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnCenter = New System.Windows.Forms.Panel()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.c1 = New System.Windows.Forms.ColumnHeader()
        Me.c2 = New System.Windows.Forms.ColumnHeader()
        Me.cMenuTs.SuspendLayout()
        Me.cMenuLv.SuspendLayout()
        Me.pnCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsLoadhistory
        '
        Me.tsLoadhistory.AllowItemReorder = True
        Me.tsLoadhistory.AllowMerge = False
        Me.tsLoadhistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsLoadhistory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsLoadhistory.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLoadhistory.Location = New System.Drawing.Point(0, 205)
        Me.tsLoadhistory.Name = "tsLoadhistory"
        Me.tsLoadhistory.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsLoadhistory.Size = New System.Drawing.Size(367, 25)
        Me.tsLoadhistory.TabIndex = 2
        '
        'imgListLv
        '
        Me.imgListLv.ImageStream = CType(resources.GetObject("imgListLv.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListLv.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListLv.Images.SetKeyName(0, "1451165537_Erase.png")
        Me.imgListLv.Images.SetKeyName(1, "Close_tab(1).png")
        Me.imgListLv.Images.SetKeyName(2, "1408591321_Search.png")
        '
        'cMenuTs
        '
        Me.cMenuTs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlyTextToolStripMenuItem, Me.OnlyImageToolStripMenuItem, Me.TextAndImageToolStripMenuItem})
        Me.cMenuTs.Name = "cMenuTs"
        Me.cMenuTs.Size = New System.Drawing.Size(155, 70)
        '
        'OnlyTextToolStripMenuItem
        '
        Me.OnlyTextToolStripMenuItem.Name = "OnlyTextToolStripMenuItem"
        Me.OnlyTextToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OnlyTextToolStripMenuItem.Text = "Only Text"
        '
        'OnlyImageToolStripMenuItem
        '
        Me.OnlyImageToolStripMenuItem.Name = "OnlyImageToolStripMenuItem"
        Me.OnlyImageToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OnlyImageToolStripMenuItem.Text = "Only Image"
        '
        'TextAndImageToolStripMenuItem
        '
        Me.TextAndImageToolStripMenuItem.Checked = True
        Me.TextAndImageToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TextAndImageToolStripMenuItem.Name = "TextAndImageToolStripMenuItem"
        Me.TextAndImageToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TextAndImageToolStripMenuItem.Text = "Text and Image"
        '
        'cMenuLv
        '
        Me.cMenuLv.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cMenuLv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenNewTabToolStripMenuItem, Me.ToolStripSeparator1, Me.AddToBookmarksToolStripMenuItem, Me.AddToGroupsToolStripMenuItem})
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(156, 6)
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
        'pnCenter
        '
        Me.pnCenter.Controls.Add(Me.lv1)
        Me.pnCenter.Controls.Add(Me.tsLoadhistory)
        Me.pnCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCenter.Location = New System.Drawing.Point(0, 0)
        Me.pnCenter.Name = "pnCenter"
        Me.pnCenter.Size = New System.Drawing.Size(367, 230)
        Me.pnCenter.TabIndex = 11
        '
        'lv1
        '
        Me.lv1.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lv1.BackColor = System.Drawing.Color.White
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.c1, Me.c2})
        Me.lv1.ContextMenuStrip = Me.cMenuLv
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.lv1.FullRowSelect = True
        ListViewGroup1.Header = "Today"
        ListViewGroup1.Name = "lvg1"
        ListViewGroup2.Header = "Yesterday"
        ListViewGroup2.Name = "lvg2"
        Me.lv1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.lv1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv1.HideSelection = False
        Me.lv1.LargeImageList = Me.imgListLv
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.MultiSelect = False
        Me.lv1.Name = "lv1"
        Me.lv1.ShowItemToolTips = True
        Me.lv1.Size = New System.Drawing.Size(367, 205)
        Me.lv1.SmallImageList = Me.imgListLv
        Me.lv1.TabIndex = 10
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'c1
        '
        Me.c1.Text = "Website"
        Me.c1.Width = 720
        '
        'c2
        '
        Me.c2.Text = "Name"
        Me.c2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.c2.Width = 420
        '
        'frmOnlineSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 230)
        Me.Controls.Add(Me.pnCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOnlineSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmOnlineSearch"
        Me.cMenuTs.ResumeLayout(False)
        Me.cMenuLv.ResumeLayout(False)
        Me.pnCenter.ResumeLayout(False)
        Me.pnCenter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsLoadhistory As System.Windows.Forms.ToolStrip
    Friend WithEvents imgListLv As System.Windows.Forms.ImageList
    Friend WithEvents cMenuTs As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OnlyTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlyImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextAndImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMenuLv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddToBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnCenter As System.Windows.Forms.Panel
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents c1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents c2 As System.Windows.Forms.ColumnHeader
End Class
