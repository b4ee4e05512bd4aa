<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYoutubeDownloader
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmYoutubeDownloader))
        Me.txtUrlToDownload = New System.Windows.Forms.TextBox()
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.lblPasteLink = New System.Windows.Forms.Label()
        Me.bw1 = New System.ComponentModel.BackgroundWorker()
        Me.cboQuality = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pBox = New System.Windows.Forms.PictureBox()
        Me.pbLoading = New System.Windows.Forms.PictureBox()
        Me.pn1.SuspendLayout()
        Me.pnB.SuspendLayout()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'txtUrlToDownload
        '
        Me.txtUrlToDownload.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.txtUrlToDownload.Location = New System.Drawing.Point(176, 62)
        Me.txtUrlToDownload.Name = "txtUrlToDownload"
        Me.txtUrlToDownload.Size = New System.Drawing.Size(308, 23)
        Me.txtUrlToDownload.TabIndex = 7
        '
        'pn1
        '
        Me.pn1.BackColor = System.Drawing.Color.Transparent
        Me.pn1.Controls.Add(Me.btnClose)
        Me.pn1.Controls.Add(Me.lblMsg)
        Me.pn1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pn1.Location = New System.Drawing.Point(0, 0)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(498, 36)
        Me.pn1.TabIndex = 41
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0,Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(464, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 23)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "X"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnClose.UseVisualStyleBackColor = false
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = true
        Me.lblMsg.BackColor = System.Drawing.Color.White
        Me.lblMsg.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point,CType(0,Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Black
        Me.lblMsg.Location = New System.Drawing.Point(12, 13)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(138, 17)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "Youtube Downloader"
        '
        'btnPaste
        '
        Me.btnPaste.BackColor = System.Drawing.Color.YellowGreen
        Me.btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPaste.Font = New System.Drawing.Font("Segoe UI Semibold", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point,CType(0,Byte))
        Me.btnPaste.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnPaste.Location = New System.Drawing.Point(380, 90)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(104, 24)
        Me.btnPaste.TabIndex = 43
        Me.btnPaste.Text = "Paste"
        Me.btnPaste.UseVisualStyleBackColor = false
        '
        'btnDownload
        '
        Me.btnDownload.BackColor = System.Drawing.Color.Transparent
        Me.btnDownload.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDownload.FlatAppearance.BorderSize = 0
        Me.btnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownload.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0,Byte))
        Me.btnDownload.ForeColor = System.Drawing.Color.Black
        Me.btnDownload.Location = New System.Drawing.Point(324, 0)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(174, 35)
        Me.btnDownload.TabIndex = 42
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = false
        '
        'lblOptions
        '
        Me.lblOptions.AutoSize = true
        Me.lblOptions.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lblOptions.Location = New System.Drawing.Point(176, 148)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(52, 15)
        Me.lblOptions.TabIndex = 44
        Me.lblOptions.Text = "Options:"
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.btnDownload)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 186)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(498, 35)
        Me.pnB.TabIndex = 47
        '
        'lblPasteLink
        '
        Me.lblPasteLink.AutoSize = true
        Me.lblPasteLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lblPasteLink.Location = New System.Drawing.Point(176, 42)
        Me.lblPasteLink.Name = "lblPasteLink"
        Me.lblPasteLink.Size = New System.Drawing.Size(66, 15)
        Me.lblPasteLink.TabIndex = 48
        Me.lblPasteLink.Text = "Paste a link"
        '
        'bw1
        '
        '
        'cboQuality
        '
        Me.cboQuality.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cboQuality.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.cboQuality.ForeColor = System.Drawing.Color.Black
        Me.cboQuality.FormattingEnabled = true
        Me.cboQuality.Location = New System.Drawing.Point(252, 145)
        Me.cboQuality.Name = "cboQuality"
        Me.cboQuality.Size = New System.Drawing.Size(232, 23)
        Me.cboQuality.TabIndex = 50
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI Semibold", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point,CType(0,Byte))
        Me.lblTitle.Location = New System.Drawing.Point(176, 121)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(308, 21)
        Me.lblTitle.TabIndex = 51
        Me.lblTitle.Text = "?"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pBox
        '
        Me.pBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pBox.Location = New System.Drawing.Point(12, 42)
        Me.pBox.Name = "pBox"
        Me.pBox.Size = New System.Drawing.Size(158, 133)
        Me.pBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pBox.TabIndex = 2
        Me.pBox.TabStop = false
        '
        'pbLoading
        '
        Me.pbLoading.Image = CType(resources.GetObject("pbLoading.Image"),System.Drawing.Image)
        Me.pbLoading.Location = New System.Drawing.Point(191, 87)
        Me.pbLoading.Name = "pbLoading"
        Me.pbLoading.Size = New System.Drawing.Size(32, 32)
        Me.pbLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbLoading.TabIndex = 52
        Me.pbLoading.TabStop = false
        '
        'frmYoutubeDownloader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(498, 221)
        Me.Controls.Add(Me.pbLoading)
        Me.Controls.Add(Me.pBox)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cboQuality)
        Me.Controls.Add(Me.lblPasteLink)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.lblOptions)
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.pn1)
        Me.Controls.Add(Me.txtUrlToDownload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmYoutubeDownloader"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.Text = "frmYoutubeDownloader"
        Me.pn1.ResumeLayout(false)
        Me.pn1.PerformLayout
        Me.pnB.ResumeLayout(false)
        CType(Me.pBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pbLoading,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents txtUrlToDownload As System.Windows.Forms.TextBox
    Friend WithEvents pn1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents lblOptions As System.Windows.Forms.Label
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents lblPasteLink As System.Windows.Forms.Label
    Friend WithEvents bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cboQuality As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pBox As System.Windows.Forms.PictureBox
    Friend WithEvents pbLoading As System.Windows.Forms.PictureBox
End Class
