<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserImportExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserImportExport))
        Me.btnExportTo = New System.Windows.Forms.Button()
        Me.gbUser = New System.Windows.Forms.GroupBox()
        Me.lblDescExp = New System.Windows.Forms.Label()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.btnImportFrom = New System.Windows.Forms.Button()
        Me.tmExport = New System.Windows.Forms.Timer(Me.components)
        Me.tmImport = New System.Windows.Forms.Timer(Me.components)
        Me.gbImport = New System.Windows.Forms.GroupBox()
        Me.lblProgress2 = New System.Windows.Forms.Label()
        Me.pb2 = New System.Windows.Forms.ProgressBar()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tc1 = New System.Windows.Forms.TabControl()
        Me.tp1 = New System.Windows.Forms.TabPage()
        Me.tp2 = New System.Windows.Forms.TabPage()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnB = New System.Windows.Forms.Panel()
        Me.gbUser.SuspendLayout()
        Me.gbImport.SuspendLayout()
        Me.tc1.SuspendLayout()
        Me.tp1.SuspendLayout()
        Me.tp2.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExportTo
        '
        Me.btnExportTo.Enabled = False
        Me.btnExportTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExportTo.Location = New System.Drawing.Point(34, 65)
        Me.btnExportTo.Name = "btnExportTo"
        Me.btnExportTo.Size = New System.Drawing.Size(122, 28)
        Me.btnExportTo.TabIndex = 0
        Me.btnExportTo.Text = "Export"
        Me.btnExportTo.UseVisualStyleBackColor = True
        '
        'gbUser
        '
        Me.gbUser.BackColor = System.Drawing.Color.White
        Me.gbUser.Controls.Add(Me.lblDescExp)
        Me.gbUser.Controls.Add(Me.lblProgress)
        Me.gbUser.Controls.Add(Me.pb1)
        Me.gbUser.Controls.Add(Me.btnExportTo)
        Me.gbUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.gbUser.Location = New System.Drawing.Point(3, 3)
        Me.gbUser.Name = "gbUser"
        Me.gbUser.Size = New System.Drawing.Size(358, 165)
        Me.gbUser.TabIndex = 1
        Me.gbUser.TabStop = False
        Me.gbUser.Text = "Export an existing user"
        '
        'lblDescExp
        '
        Me.lblDescExp.AutoSize = True
        Me.lblDescExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescExp.Location = New System.Drawing.Point(31, 33)
        Me.lblDescExp.Name = "lblDescExp"
        Me.lblDescExp.Size = New System.Drawing.Size(210, 15)
        Me.lblDescExp.TabIndex = 4
        Me.lblDescExp.Text = "You must log in to export a user"
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.BackColor = System.Drawing.Color.White
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblProgress.Location = New System.Drawing.Point(31, 108)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(14, 15)
        Me.lblProgress.TabIndex = 3
        Me.lblProgress.Text = "?"
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(22, 134)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(320, 13)
        Me.pb1.TabIndex = 2
        '
        'btnImportFrom
        '
        Me.btnImportFrom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImportFrom.Location = New System.Drawing.Point(34, 43)
        Me.btnImportFrom.Name = "btnImportFrom"
        Me.btnImportFrom.Size = New System.Drawing.Size(128, 28)
        Me.btnImportFrom.TabIndex = 1
        Me.btnImportFrom.Text = "Import"
        Me.btnImportFrom.UseVisualStyleBackColor = True
        '
        'tmExport
        '
        '
        'tmImport
        '
        '
        'gbImport
        '
        Me.gbImport.BackColor = System.Drawing.Color.White
        Me.gbImport.Controls.Add(Me.lblProgress2)
        Me.gbImport.Controls.Add(Me.pb2)
        Me.gbImport.Controls.Add(Me.btnImportFrom)
        Me.gbImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.gbImport.Location = New System.Drawing.Point(3, 3)
        Me.gbImport.Name = "gbImport"
        Me.gbImport.Size = New System.Drawing.Size(358, 165)
        Me.gbImport.TabIndex = 2
        Me.gbImport.TabStop = False
        Me.gbImport.Text = "Import a new user"
        '
        'lblProgress2
        '
        Me.lblProgress2.AutoSize = True
        Me.lblProgress2.BackColor = System.Drawing.Color.White
        Me.lblProgress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblProgress2.Location = New System.Drawing.Point(31, 96)
        Me.lblProgress2.Name = "lblProgress2"
        Me.lblProgress2.Size = New System.Drawing.Size(14, 15)
        Me.lblProgress2.TabIndex = 5
        Me.lblProgress2.Text = "?"
        '
        'pb2
        '
        Me.pb2.Location = New System.Drawing.Point(20, 119)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(316, 12)
        Me.pb2.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Firebrick
        Me.btnCancel.Location = New System.Drawing.Point(223, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(149, 35)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'tc1
        '
        Me.tc1.Controls.Add(Me.tp1)
        Me.tc1.Controls.Add(Me.tp2)
        Me.tc1.Dock = System.Windows.Forms.DockStyle.Top
        Me.tc1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tc1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tc1.ImageList = Me.imgList
        Me.tc1.Location = New System.Drawing.Point(0, 0)
        Me.tc1.Name = "tc1"
        Me.tc1.SelectedIndex = 0
        Me.tc1.Size = New System.Drawing.Size(372, 199)
        Me.tc1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tc1.TabIndex = 4
        '
        'tp1
        '
        Me.tp1.Controls.Add(Me.gbUser)
        Me.tp1.ImageIndex = 0
        Me.tp1.Location = New System.Drawing.Point(4, 24)
        Me.tp1.Name = "tp1"
        Me.tp1.Padding = New System.Windows.Forms.Padding(3)
        Me.tp1.Size = New System.Drawing.Size(364, 171)
        Me.tp1.TabIndex = 0
        Me.tp1.Text = "Export"
        Me.tp1.UseVisualStyleBackColor = True
        '
        'tp2
        '
        Me.tp2.Controls.Add(Me.gbImport)
        Me.tp2.ImageIndex = 1
        Me.tp2.Location = New System.Drawing.Point(4, 24)
        Me.tp2.Name = "tp2"
        Me.tp2.Padding = New System.Windows.Forms.Padding(3)
        Me.tp2.Size = New System.Drawing.Size(364, 171)
        Me.tp2.TabIndex = 1
        Me.tp2.Text = "Import"
        Me.tp2.UseVisualStyleBackColor = True
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1401772629_doc_export.png")
        Me.imgList.Images.SetKeyName(1, "1404760078_42217.ico")
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.btnCancel)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 205)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(372, 35)
        Me.pnB.TabIndex = 5
        '
        'frmUserImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(372, 240)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.tc1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserImportExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import/Export user"
        Me.gbUser.ResumeLayout(false)
        Me.gbUser.PerformLayout
        Me.gbImport.ResumeLayout(false)
        Me.gbImport.PerformLayout
        Me.tc1.ResumeLayout(false)
        Me.tp1.ResumeLayout(false)
        Me.tp2.ResumeLayout(false)
        Me.pnB.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btnExportTo As System.Windows.Forms.Button
    Friend WithEvents gbUser As System.Windows.Forms.GroupBox
    Friend WithEvents btnImportFrom As System.Windows.Forms.Button
    Friend WithEvents tmExport As System.Windows.Forms.Timer
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tmImport As System.Windows.Forms.Timer
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents gbImport As System.Windows.Forms.GroupBox
    Friend WithEvents lblProgress2 As System.Windows.Forms.Label
    Friend WithEvents pb2 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblDescExp As System.Windows.Forms.Label
    Friend WithEvents tc1 As System.Windows.Forms.TabControl
    Friend WithEvents tp1 As System.Windows.Forms.TabPage
    Friend WithEvents tp2 As System.Windows.Forms.TabPage
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents pnB As System.Windows.Forms.Panel
End Class
