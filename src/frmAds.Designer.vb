<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAds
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAds))
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.lblThanks = New System.Windows.Forms.Label()
        Me.pn2 = New System.Windows.Forms.Panel()
        Me.lblD = New System.Windows.Forms.Label()
        Me.pbD = New System.Windows.Forms.PictureBox()
        Me.pbTum = New System.Windows.Forms.PictureBox()
        Me.pbFacebook = New System.Windows.Forms.PictureBox()
        Me.pbGPlus = New System.Windows.Forms.PictureBox()
        Me.pbTwitter = New System.Windows.Forms.PictureBox()
        Me.lblGrow = New System.Windows.Forms.Label()
        Me.pnT.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.pn2.SuspendLayout()
        CType(Me.pbD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbFacebook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnT
        '
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(565, 23)
        Me.pnT.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(538, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(27, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnB
        '
        Me.pnB.BackColor = System.Drawing.Color.Transparent
        Me.pnB.Controls.Add(Me.lblThanks)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 283)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(565, 37)
        Me.pnB.TabIndex = 2
        '
        'lblThanks
        '
        Me.lblThanks.BackColor = System.Drawing.Color.Transparent
        Me.lblThanks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblThanks.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThanks.ForeColor = System.Drawing.Color.DimGray
        Me.lblThanks.Location = New System.Drawing.Point(0, 0)
        Me.lblThanks.Name = "lblThanks"
        Me.lblThanks.Size = New System.Drawing.Size(565, 37)
        Me.lblThanks.TabIndex = 3
        Me.lblThanks.Text = "Thank you for choosing Bellanex, see you later!"
        Me.lblThanks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pn2
        '
        Me.pn2.Controls.Add(Me.lblD)
        Me.pn2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pn2.Location = New System.Drawing.Point(0, 23)
        Me.pn2.Name = "pn2"
        Me.pn2.Size = New System.Drawing.Size(565, 43)
        Me.pn2.TabIndex = 4
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.Color.Transparent
        Me.lblD.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.ForeColor = System.Drawing.Color.DimGray
        Me.lblD.Location = New System.Drawing.Point(0, 0)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(565, 43)
        Me.lblD.TabIndex = 2
        Me.lblD.Text = "If you appreciate all the hard work that we put into creating and developing Pamp" & _
    "a, please consider giving a small donation"
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbD
        '
        Me.pbD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbD.Image = CType(resources.GetObject("pbD.Image"), System.Drawing.Image)
        Me.pbD.Location = New System.Drawing.Point(145, 72)
        Me.pbD.Name = "pbD"
        Me.pbD.Size = New System.Drawing.Size(284, 136)
        Me.pbD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbD.TabIndex = 5
        Me.pbD.TabStop = False
        '
        'pbTum
        '
        Me.pbTum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTum.Image = CType(resources.GetObject("pbTum.Image"), System.Drawing.Image)
        Me.pbTum.Location = New System.Drawing.Point(342, 245)
        Me.pbTum.Name = "pbTum"
        Me.pbTum.Size = New System.Drawing.Size(32, 32)
        Me.pbTum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbTum.TabIndex = 6
        Me.pbTum.TabStop = False
        '
        'pbFacebook
        '
        Me.pbFacebook.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbFacebook.Image = CType(resources.GetObject("pbFacebook.Image"), System.Drawing.Image)
        Me.pbFacebook.Location = New System.Drawing.Point(201, 245)
        Me.pbFacebook.Name = "pbFacebook"
        Me.pbFacebook.Size = New System.Drawing.Size(32, 32)
        Me.pbFacebook.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbFacebook.TabIndex = 7
        Me.pbFacebook.TabStop = False
        '
        'pbGPlus
        '
        Me.pbGPlus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGPlus.Image = CType(resources.GetObject("pbGPlus.Image"), System.Drawing.Image)
        Me.pbGPlus.Location = New System.Drawing.Point(249, 245)
        Me.pbGPlus.Name = "pbGPlus"
        Me.pbGPlus.Size = New System.Drawing.Size(32, 32)
        Me.pbGPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbGPlus.TabIndex = 8
        Me.pbGPlus.TabStop = False
        '
        'pbTwitter
        '
        Me.pbTwitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTwitter.Image = CType(resources.GetObject("pbTwitter.Image"), System.Drawing.Image)
        Me.pbTwitter.Location = New System.Drawing.Point(295, 245)
        Me.pbTwitter.Name = "pbTwitter"
        Me.pbTwitter.Size = New System.Drawing.Size(32, 32)
        Me.pbTwitter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbTwitter.TabIndex = 9
        Me.pbTwitter.TabStop = False
        '
        'lblGrow
        '
        Me.lblGrow.Location = New System.Drawing.Point(145, 220)
        Me.lblGrow.Name = "lblGrow"
        Me.lblGrow.Size = New System.Drawing.Size(284, 13)
        Me.lblGrow.TabIndex = 10
        Me.lblGrow.Text = "Or please let us know"
        Me.lblGrow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(565, 320)
        Me.Controls.Add(Me.lblGrow)
        Me.Controls.Add(Me.pbTwitter)
        Me.Controls.Add(Me.pbGPlus)
        Me.Controls.Add(Me.pbFacebook)
        Me.Controls.Add(Me.pbTum)
        Me.Controls.Add(Me.pbD)
        Me.Controls.Add(Me.pn2)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.pnT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAds"
        Me.ShowIcon = False
        Me.Text = "Show Ads"
        Me.TopMost = True
        Me.pnT.ResumeLayout(False)
        Me.pnB.ResumeLayout(False)
        Me.pn2.ResumeLayout(False)
        CType(Me.pbD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbFacebook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pn2 As System.Windows.Forms.Panel
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents pbD As System.Windows.Forms.PictureBox
    Friend WithEvents lblThanks As System.Windows.Forms.Label
    Friend WithEvents pbTum As System.Windows.Forms.PictureBox
    Friend WithEvents pbFacebook As System.Windows.Forms.PictureBox
    Friend WithEvents pbGPlus As System.Windows.Forms.PictureBox
    Friend WithEvents pbTwitter As System.Windows.Forms.PictureBox
    Friend WithEvents lblGrow As System.Windows.Forms.Label
End Class
