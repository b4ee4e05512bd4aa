<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntoShowHistory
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
        components = New System.ComponentModel.Container
        Me.pnMajor = New System.Windows.Forms.Panel
        Me.pnD = New System.Windows.Forms.Panel
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnT = New System.Windows.Forms.Panel
        Me.lblDate = New System.Windows.Forms.Label
        Me.histContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.openToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.openInNewTabToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.openInNewWindowToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AbrirEnVentanaAbajoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsAddToFavoritesFromHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.tsdeleteHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.lv1 = New System.Windows.Forms.ListView
        Me.c1 = New System.Windows.Forms.ColumnHeader
        Me.c2 = New System.Windows.Forms.ColumnHeader
        Me.pnMajor.SuspendLayout()
        Me.pnD.SuspendLayout()
        Me.pnT.SuspendLayout()
        Me.histContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnMajor
        '
        Me.pnMajor.BackColor = System.Drawing.Color.Transparent
        Me.pnMajor.Controls.Add(Me.pnD)
        Me.pnMajor.Controls.Add(Me.pnT)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(427, 284)
        Me.pnMajor.TabIndex = 0
        '
        'pnD
        '
        Me.pnD.BackColor = System.Drawing.Color.Transparent
        Me.pnD.Controls.Add(Me.lv1)
        Me.pnD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnD.Location = New System.Drawing.Point(0, 38)
        Me.pnD.Name = "pnD"
        Me.pnD.Size = New System.Drawing.Size(427, 246)
        Me.pnD.TabIndex = 1
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnT
        '
        Me.pnT.Controls.Add(Me.lblDate)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(427, 38)
        Me.pnT.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lblDate.Location = New System.Drawing.Point(3, 9)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(412, 23)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "ShowDate"
        '
        'histContextMenu
        '
        Me.histContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openToolStripMenuItem3, Me.openInNewTabToolStripMenuItem2, Me.toolStripMenuItem12, Me.openInNewWindowToolStripMenuItem2, Me.AbrirEnVentanaAbajoToolStripMenuItem1, Me.ToolStripSeparator1, Me.tsAddToFavoritesFromHistory, Me.tsdeleteHistory})
        Me.histContextMenu.Name = "histContextMenu"
        Me.histContextMenu.Size = New System.Drawing.Size(187, 148)
        '
        'openToolStripMenuItem3
        '
        Me.openToolStripMenuItem3.Name = "openToolStripMenuItem3"
        Me.openToolStripMenuItem3.Size = New System.Drawing.Size(186, 22)
        Me.openToolStripMenuItem3.Text = "Open"
        '
        'openInNewTabToolStripMenuItem2
        '
        Me.openInNewTabToolStripMenuItem2.Name = "openInNewTabToolStripMenuItem2"
        Me.openInNewTabToolStripMenuItem2.Size = New System.Drawing.Size(186, 22)
        Me.openInNewTabToolStripMenuItem2.Text = "Open in new tab"
        '
        'toolStripMenuItem12
        '
        Me.toolStripMenuItem12.Name = "toolStripMenuItem12"
        Me.toolStripMenuItem12.Size = New System.Drawing.Size(183, 6)
        '
        'openInNewWindowToolStripMenuItem2
        '
        Me.openInNewWindowToolStripMenuItem2.Name = "openInNewWindowToolStripMenuItem2"
        Me.openInNewWindowToolStripMenuItem2.Size = New System.Drawing.Size(186, 22)
        Me.openInNewWindowToolStripMenuItem2.Text = "Open in new window"
        '
        'AbrirEnVentanaAbajoToolStripMenuItem1
        '
        Me.AbrirEnVentanaAbajoToolStripMenuItem1.Name = "AbrirEnVentanaAbajoToolStripMenuItem1"
        Me.AbrirEnVentanaAbajoToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.AbrirEnVentanaAbajoToolStripMenuItem1.Text = "Open in dual mode"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(183, 6)
        '
        'tsAddToFavoritesFromHistory
        '
        Me.tsAddToFavoritesFromHistory.Name = "tsAddToFavoritesFromHistory"
        Me.tsAddToFavoritesFromHistory.Size = New System.Drawing.Size(186, 22)
        Me.tsAddToFavoritesFromHistory.Text = "Add to Bookmark"
        '
        'tsdeleteHistory
        '
        Me.tsdeleteHistory.Name = "tsdeleteHistory"
        Me.tsdeleteHistory.Size = New System.Drawing.Size(186, 22)
        Me.tsdeleteHistory.Text = "Delete"
        '
        'lv1
        '
        Me.lv1.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lv1.BackColor = System.Drawing.Color.White
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.c1, Me.c2})
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.lv1.FullRowSelect = True
        Me.lv1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lv1.HideSelection = False
        Me.lv1.LargeImageList = Me.imgList
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.MultiSelect = False
        Me.lv1.Name = "lv1"
        Me.lv1.ShowGroups = False
        Me.lv1.ShowItemToolTips = True
        Me.lv1.Size = New System.Drawing.Size(427, 246)
        Me.lv1.SmallImageList = Me.imgList
        Me.lv1.TabIndex = 11
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'c1
        '
        Me.c1.Text = "Website"
        Me.c1.Width = 520
        '
        'c2
        '
        Me.c2.Text = "Name"
        Me.c2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.c2.Width = 420
        '
        'frmIntoShowHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 284)
        Me.Controls.Add(Me.pnMajor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmIntoShowHistory"
        Me.Text = "frmIntoShowHistory"
        Me.pnMajor.ResumeLayout(False)
        Me.pnD.ResumeLayout(False)
        Me.pnT.ResumeLayout(False)
        Me.histContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    Friend WithEvents pnD As System.Windows.Forms.Panel
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Private WithEvents histContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents openToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents openInNewTabToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents openInNewWindowToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirEnVentanaAbajoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsAddToFavoritesFromHistory As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsdeleteHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents c1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents c2 As System.Windows.Forms.ColumnHeader
End Class
