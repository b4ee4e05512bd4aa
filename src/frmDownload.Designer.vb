<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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
        Me.pnCenter = New System.Windows.Forms.Panel()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.pbDownload = New System.Windows.Forms.ProgressBar()
        Me.lblFileProgressDetails = New System.Windows.Forms.Label()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDockDownload = New System.Windows.Forms.Button()
        Me.tmDownload = New System.Windows.Forms.Timer(Me.components)
        Me.imgDownload = New System.Windows.Forms.ImageList(Me.components)
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnCenter
        '
        Me.pnCenter.BackColor = System.Drawing.Color.White
        Me.pnCenter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnCenter.Controls.Add(Me.lblFileName)
        Me.pnCenter.Controls.Add(Me.lblHost)
        Me.pnCenter.Controls.Add(Me.pbDownload)
        Me.pnCenter.Controls.Add(Me.lblFileProgressDetails)
        Me.pnCenter.Controls.Add(Me.btnOpen)
        Me.pnCenter.Controls.Add(Me.btnPause)
        Me.pnCenter.Controls.Add(Me.btnCancel)
        Me.pnCenter.Controls.Add(Me.btnDockDownload)
        Me.pnCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCenter.Location = New System.Drawing.Point(0, 0)
        Me.pnCenter.Name = "pnCenter"
        Me.pnCenter.Size = New System.Drawing.Size(780, 96)
        Me.pnCenter.TabIndex = 0
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.AutoEllipsis = True
        Me.lblFileName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Black
        Me.lblFileName.Location = New System.Drawing.Point(10, 8)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(400, 20)
        Me.lblFileName.TabIndex = 0
        '
        'lblHost
        '
        Me.lblHost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHost.AutoEllipsis = True
        Me.lblHost.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblHost.ForeColor = System.Drawing.Color.DimGray
        Me.lblHost.Location = New System.Drawing.Point(10, 29)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(400, 18)
        Me.lblHost.TabIndex = 1
        '
        'pbDownload
        '
        Me.pbDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbDownload.Location = New System.Drawing.Point(12, 52)
        Me.pbDownload.Name = "pbDownload"
        Me.pbDownload.Size = New System.Drawing.Size(754, 12)
        Me.pbDownload.TabIndex = 2
        '
        'lblFileProgressDetails
        '
        Me.lblFileProgressDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileProgressDetails.AutoEllipsis = True
        Me.lblFileProgressDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblFileProgressDetails.ForeColor = System.Drawing.Color.DimGray
        Me.lblFileProgressDetails.Location = New System.Drawing.Point(10, 69)
        Me.lblFileProgressDetails.Name = "lblFileProgressDetails"
        Me.lblFileProgressDetails.Size = New System.Drawing.Size(756, 18)
        Me.lblFileProgressDetails.TabIndex = 3
        Me.lblFileProgressDetails.Text = "Downloading..."
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.BackColor = System.Drawing.Color.White
        Me.btnOpen.Enabled = False
        Me.btnOpen.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnOpen.Location = New System.Drawing.Point(420, 12)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(82, 28)
        Me.btnOpen.TabIndex = 4
        Me.btnOpen.Text = "Open file"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'btnPause
        '
        Me.btnPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPause.BackColor = System.Drawing.Color.White
        Me.btnPause.Enabled = False
        Me.btnPause.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnPause.Location = New System.Drawing.Point(508, 12)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(82, 28)
        Me.btnPause.TabIndex = 5
        Me.btnPause.Text = "Pause"
        Me.btnPause.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.Enabled = False
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.Color.Firebrick
        Me.btnCancel.Location = New System.Drawing.Point(596, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(82, 28)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnDockDownload
        '
        Me.btnDockDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDockDownload.BackColor = System.Drawing.Color.White
        Me.btnDockDownload.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDockDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDockDownload.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnDockDownload.Location = New System.Drawing.Point(684, 12)
        Me.btnDockDownload.Name = "btnDockDownload"
        Me.btnDockDownload.Size = New System.Drawing.Size(82, 28)
        Me.btnDockDownload.TabIndex = 7
        Me.btnDockDownload.Text = "Dock"
        Me.btnDockDownload.UseVisualStyleBackColor = False
        '
        'tmDownload
        '
        Me.tmDownload.Interval = 200
        '
        'imgDownload
        '
        Me.imgDownload.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgDownload.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgDownload.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(780, 96)
        Me.Controls.Add(Me.pnCenter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmDownload"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Manager"
        Me.pnCenter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnCenter As System.Windows.Forms.Panel
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents pbDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFileProgressDetails As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnPause As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDockDownload As System.Windows.Forms.Button
    Friend WithEvents tmDownload As System.Windows.Forms.Timer
    Friend WithEvents imgDownload As System.Windows.Forms.ImageList
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
End Class
