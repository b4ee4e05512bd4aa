<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCookieViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCookieViewer))
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.tvCookies = New System.Windows.Forms.TreeView()
        Me.cmCookies = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteCookie = New System.Windows.Forms.ToolStripMenuItem()
        Me.imglist = New System.Windows.Forms.ImageList(Me.components)
        Me.ts1 = New System.Windows.Forms.ToolStrip()
        Me.btnDeleteALL = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.rtbCookies = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.tcSecurity = New System.Windows.Forms.TabControl()
        Me.tp3 = New System.Windows.Forms.TabPage()
        Me.tp2 = New System.Windows.Forms.TabPage()
        Me.lblEncrypt = New System.Windows.Forms.Label()
        Me.lblHostName = New System.Windows.Forms.Label()
        Me.pnTop = New System.Windows.Forms.Panel()
        Me.btnShowHide = New System.Windows.Forms.Button()
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.cmCookies.SuspendLayout()
        Me.ts1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tcSecurity.SuspendLayout()
        Me.tp2.SuspendLayout()
        Me.pnTop.SuspendLayout()
        Me.pnT.SuspendLayout()
        Me.SuspendLayout()
        '
        'sc1
        '
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.Location = New System.Drawing.Point(3, 3)
        Me.sc1.Name = "sc1"
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.Controls.Add(Me.tvCookies)
        Me.sc1.Panel1.Controls.Add(Me.ts1)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.rtbCookies)
        Me.sc1.Panel2.Controls.Add(Me.Panel1)
        Me.sc1.Size = New System.Drawing.Size(417, 212)
        Me.sc1.SplitterDistance = 184
        Me.sc1.TabIndex = 1
        '
        'tvCookies
        '
        Me.tvCookies.ContextMenuStrip = Me.cmCookies
        Me.tvCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCookies.FullRowSelect = True
        Me.tvCookies.HideSelection = False
        Me.tvCookies.HotTracking = True
        Me.tvCookies.ImageIndex = 0
        Me.tvCookies.ImageList = Me.imglist
        Me.tvCookies.Location = New System.Drawing.Point(0, 25)
        Me.tvCookies.Name = "tvCookies"
        Me.tvCookies.SelectedImageIndex = 0
        Me.tvCookies.Size = New System.Drawing.Size(184, 187)
        Me.tvCookies.TabIndex = 0
        '
        'cmCookies
        '
        Me.cmCookies.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteCookie})
        Me.cmCookies.Name = "cmCookies"
        Me.cmCookies.Size = New System.Drawing.Size(108, 26)
        '
        'mnuDeleteCookie
        '
        Me.mnuDeleteCookie.Image = CType(resources.GetObject("mnuDeleteCookie.Image"), System.Drawing.Image)
        Me.mnuDeleteCookie.Name = "mnuDeleteCookie"
        Me.mnuDeleteCookie.Size = New System.Drawing.Size(107, 22)
        Me.mnuDeleteCookie.Text = "Delete"
        '
        'imglist
        '
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist.Images.SetKeyName(0, "1427112205_christmas-icon-gingerbread-man-32.png")
        Me.imglist.Images.SetKeyName(1, "1399247259_icon-arrow-up-b.png")
        Me.imglist.Images.SetKeyName(2, "1399247267_icon-arrow-down-b.png")
        '
        'ts1
        '
        Me.ts1.BackColor = System.Drawing.Color.White
        Me.ts1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDeleteALL, Me.btnDelete})
        Me.ts1.Location = New System.Drawing.Point(0, 0)
        Me.ts1.Name = "ts1"
        Me.ts1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ts1.Size = New System.Drawing.Size(184, 25)
        Me.ts1.TabIndex = 1
        Me.ts1.Text = "ToolStrip1"
        '
        'btnDeleteALL
        '
        Me.btnDeleteALL.Image = CType(resources.GetObject("btnDeleteALL.Image"), System.Drawing.Image)
        Me.btnDeleteALL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteALL.Name = "btnDeleteALL"
        Me.btnDeleteALL.Size = New System.Drawing.Size(118, 22)
        Me.btnDeleteALL.Text = "Delete all cookies"
        '
        'btnDelete
        '
        Me.btnDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnDelete.Enabled = False
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 19)
        Me.btnDelete.Text = "Delete selected"
        '
        'rtbCookies
        '
        Me.rtbCookies.BackColor = System.Drawing.Color.White
        Me.rtbCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbCookies.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbCookies.Location = New System.Drawing.Point(0, 25)
        Me.rtbCookies.Name = "rtbCookies"
        Me.rtbCookies.ReadOnly = True
        Me.rtbCookies.Size = New System.Drawing.Size(229, 187)
        Me.rtbCookies.TabIndex = 0
        Me.rtbCookies.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(229, 25)
        Me.Panel1.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(229, 25)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "Cookie information (Read only)"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tcSecurity
        '
        Me.tcSecurity.Controls.Add(Me.tp3)
        Me.tcSecurity.Controls.Add(Me.tp2)
        Me.tcSecurity.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tcSecurity.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tcSecurity.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tcSecurity.Location = New System.Drawing.Point(0, -166)
        Me.tcSecurity.Name = "tcSecurity"
        Me.tcSecurity.SelectedIndex = 0
        Me.tcSecurity.Size = New System.Drawing.Size(368, 246)
        Me.tcSecurity.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcSecurity.TabIndex = 2
        '
        'tp3
        '
        Me.tp3.Location = New System.Drawing.Point(4, 24)
        Me.tp3.Name = "tp3"
        Me.tp3.Padding = New System.Windows.Forms.Padding(3)
        Me.tp3.Size = New System.Drawing.Size(360, 218)
        Me.tp3.TabIndex = 2
        Me.tp3.Text = "Links"
        Me.tp3.UseVisualStyleBackColor = True
        '
        'tp2
        '
        Me.tp2.Controls.Add(Me.sc1)
        Me.tp2.Location = New System.Drawing.Point(4, 24)
        Me.tp2.Name = "tp2"
        Me.tp2.Padding = New System.Windows.Forms.Padding(3)
        Me.tp2.Size = New System.Drawing.Size(423, 218)
        Me.tp2.TabIndex = 1
        Me.tp2.Text = "Cookies"
        Me.tp2.UseVisualStyleBackColor = True
        '
        'lblEncrypt
        '
        Me.lblEncrypt.BackColor = System.Drawing.Color.Transparent
        Me.lblEncrypt.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncrypt.ForeColor = System.Drawing.Color.Green
        Me.lblEncrypt.Location = New System.Drawing.Point(1, 53)
        Me.lblEncrypt.Name = "lblEncrypt"
        Me.lblEncrypt.Size = New System.Drawing.Size(337, 19)
        Me.lblEncrypt.TabIndex = 2
        Me.lblEncrypt.Text = "Encriptation Level"
        '
        'lblHostName
        '
        Me.lblHostName.BackColor = System.Drawing.Color.Transparent
        Me.lblHostName.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHostName.Location = New System.Drawing.Point(3, 27)
        Me.lblHostName.Name = "lblHostName"
        Me.lblHostName.Size = New System.Drawing.Size(335, 21)
        Me.lblHostName.TabIndex = 1
        Me.lblHostName.Text = "HostName"
        '
        'pnTop
        '
        Me.pnTop.BackColor = System.Drawing.Color.White
        Me.pnTop.Controls.Add(Me.btnShowHide)
        Me.pnTop.Controls.Add(Me.pnT)
        Me.pnTop.Controls.Add(Me.lblHostName)
        Me.pnTop.Controls.Add(Me.lblEncrypt)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(368, 80)
        Me.pnTop.TabIndex = 3
        '
        'btnShowHide
        '
        Me.btnShowHide.FlatAppearance.BorderSize = 0
        Me.btnShowHide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowHide.ImageKey = "1399247267_icon-arrow-down-b.png"
        Me.btnShowHide.ImageList = Me.imglist
        Me.btnShowHide.Location = New System.Drawing.Point(336, 50)
        Me.btnShowHide.Name = "btnShowHide"
        Me.btnShowHide.Size = New System.Drawing.Size(28, 23)
        Me.btnShowHide.TabIndex = 4
        Me.btnShowHide.UseVisualStyleBackColor = True
        '
        'pnT
        '
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(368, 24)
        Me.pnT.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(342, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "X"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmCookieViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 80)
        Me.Controls.Add(Me.pnTop)
        Me.Controls.Add(Me.tcSecurity)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCookieViewer"
        Me.Text = "Website Analyser"
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel1.PerformLayout()
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.cmCookies.ResumeLayout(False)
        Me.ts1.ResumeLayout(False)
        Me.ts1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tcSecurity.ResumeLayout(False)
        Me.tp2.ResumeLayout(False)
        Me.pnTop.ResumeLayout(False)
        Me.pnT.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvCookies As System.Windows.Forms.TreeView
    Friend WithEvents ts1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnDeleteALL As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents rtbCookies As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents imglist As System.Windows.Forms.ImageList
    Friend WithEvents cmCookies As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteCookie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcSecurity As System.Windows.Forms.TabControl
    Friend WithEvents tp2 As System.Windows.Forms.TabPage
    Friend WithEvents lblHostName As System.Windows.Forms.Label
    Friend WithEvents lblEncrypt As System.Windows.Forms.Label
    Friend WithEvents tp3 As System.Windows.Forms.TabPage
    Friend WithEvents pnTop As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents btnShowHide As System.Windows.Forms.Button
End Class
