<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cboLv
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cboLv))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Today", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Yesterday", System.Windows.Forms.HorizontalAlignment.Left)
        Me.imgListLv = New System.Windows.Forms.ImageList(Me.components)
        Me.tsLoadhistory = New System.Windows.Forms.ToolStrip()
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
        Me.pnC = New System.Windows.Forms.Panel()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cMenuTs.SuspendLayout()
        Me.cMenuLv.SuspendLayout()
        Me.pnC.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgListLv
        '
        Me.imgListLv.ImageStream = CType(resources.GetObject("imgListLv.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListLv.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListLv.Images.SetKeyName(0, "1451165537_Erase.png")
        Me.imgListLv.Images.SetKeyName(1, "Close_tab(1).png")
        Me.imgListLv.Images.SetKeyName(2, "1408591321_Search.png")
        '
        'tsLoadhistory
        '
        Me.tsLoadhistory.AllowItemReorder = True
        Me.tsLoadhistory.AllowMerge = False
        Me.tsLoadhistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsLoadhistory.ContextMenuStrip = Me.cMenuTs
        Me.tsLoadhistory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsLoadhistory.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLoadhistory.Location = New System.Drawing.Point(0, 196)
        Me.tsLoadhistory.Name = "tsLoadhistory"
        Me.tsLoadhistory.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsLoadhistory.Size = New System.Drawing.Size(361, 25)
        Me.tsLoadhistory.TabIndex = 1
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
        'pnC
        '
        Me.pnC.BackColor = System.Drawing.Color.White
        Me.pnC.Controls.Add(Me.lv1)
        Me.pnC.Controls.Add(Me.tsLoadhistory)
        Me.pnC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnC.Location = New System.Drawing.Point(0, 0)
        Me.pnC.Name = "pnC"
        Me.pnC.Size = New System.Drawing.Size(361, 221)
        Me.pnC.TabIndex = 3
        '
        'lv1
        '
        Me.lv1.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lv1.BackColor = System.Drawing.Color.White
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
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
        Me.lv1.Size = New System.Drawing.Size(361, 196)
        Me.lv1.SmallImageList = Me.imgListLv
        Me.lv1.TabIndex = 9
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Website"
        Me.ColumnHeader3.Width = 420
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        Me.ColumnHeader4.Width = 720
        '
        'cboLv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnC)
        Me.Name = "cboLv"
        Me.Size = New System.Drawing.Size(361, 221)
        Me.cMenuTs.ResumeLayout(False)
        Me.cMenuLv.ResumeLayout(False)
        Me.pnC.ResumeLayout(False)
        Me.pnC.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgListLv As System.Windows.Forms.ImageList
    Friend WithEvents tsLoadhistory As System.Windows.Forms.ToolStrip
    Friend WithEvents cMenuTs As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cMenuLv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnC As System.Windows.Forms.Panel
    Friend WithEvents OnlyTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlyImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextAndImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader

End Class
