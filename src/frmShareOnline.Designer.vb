<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShareOnline
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShareOnline))
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.pbPinterest = New System.Windows.Forms.PictureBox()
        Me.pbGmail = New System.Windows.Forms.PictureBox()
        Me.pbTurl = New System.Windows.Forms.PictureBox()
        Me.pbFacebook = New System.Windows.Forms.PictureBox()
        Me.pbGooglePlus = New System.Windows.Forms.PictureBox()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pbTwitter = New System.Windows.Forms.PictureBox()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbReddit = New System.Windows.Forms.PictureBox()
        Me.pnMajor.SuspendLayout()
        CType(Me.pbPinterest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTurl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbFacebook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGooglePlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnB.SuspendLayout()
        CType(Me.pbTwitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbReddit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnMajor
        '
        Me.pnMajor.BackColor = System.Drawing.Color.White
        Me.pnMajor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnMajor.Controls.Add(Me.pbReddit)
        Me.pnMajor.Controls.Add(Me.pbPinterest)
        Me.pnMajor.Controls.Add(Me.pbGmail)
        Me.pnMajor.Controls.Add(Me.pbTurl)
        Me.pnMajor.Controls.Add(Me.pbFacebook)
        Me.pnMajor.Controls.Add(Me.pbGooglePlus)
        Me.pnMajor.Controls.Add(Me.pnB)
        Me.pnMajor.Controls.Add(Me.pbTwitter)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(294, 65)
        Me.pnMajor.TabIndex = 0
        '
        'pbPinterest
        '
        Me.pbPinterest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbPinterest.Image = CType(resources.GetObject("pbPinterest.Image"), System.Drawing.Image)
        Me.pbPinterest.Location = New System.Drawing.Point(168, 25)
        Me.pbPinterest.Name = "pbPinterest"
        Me.pbPinterest.Size = New System.Drawing.Size(32, 32)
        Me.pbPinterest.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbPinterest.TabIndex = 6
        Me.pbPinterest.TabStop = False
        Me.tt1.SetToolTip(Me.pbPinterest, "Pinterest")
        '
        'pbGmail
        '
        Me.pbGmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGmail.Image = CType(resources.GetObject("pbGmail.Image"), System.Drawing.Image)
        Me.pbGmail.Location = New System.Drawing.Point(206, 25)
        Me.pbGmail.Name = "pbGmail"
        Me.pbGmail.Size = New System.Drawing.Size(32, 32)
        Me.pbGmail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbGmail.TabIndex = 5
        Me.pbGmail.TabStop = False
        Me.tt1.SetToolTip(Me.pbGmail, "Gmail")
        '
        'pbTurl
        '
        Me.pbTurl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTurl.Image = CType(resources.GetObject("pbTurl.Image"), System.Drawing.Image)
        Me.pbTurl.Location = New System.Drawing.Point(129, 25)
        Me.pbTurl.Name = "pbTurl"
        Me.pbTurl.Size = New System.Drawing.Size(32, 32)
        Me.pbTurl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbTurl.TabIndex = 4
        Me.pbTurl.TabStop = False
        Me.tt1.SetToolTip(Me.pbTurl, "Tumblr")
        '
        'pbFacebook
        '
        Me.pbFacebook.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbFacebook.Image = CType(resources.GetObject("pbFacebook.Image"), System.Drawing.Image)
        Me.pbFacebook.Location = New System.Drawing.Point(89, 25)
        Me.pbFacebook.Name = "pbFacebook"
        Me.pbFacebook.Size = New System.Drawing.Size(32, 32)
        Me.pbFacebook.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbFacebook.TabIndex = 3
        Me.pbFacebook.TabStop = False
        Me.tt1.SetToolTip(Me.pbFacebook, "Facebook")
        '
        'pbGooglePlus
        '
        Me.pbGooglePlus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGooglePlus.Image = CType(resources.GetObject("pbGooglePlus.Image"), System.Drawing.Image)
        Me.pbGooglePlus.Location = New System.Drawing.Point(51, 25)
        Me.pbGooglePlus.Name = "pbGooglePlus"
        Me.pbGooglePlus.Size = New System.Drawing.Size(32, 32)
        Me.pbGooglePlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbGooglePlus.TabIndex = 2
        Me.pbGooglePlus.TabStop = False
        Me.tt1.SetToolTip(Me.pbGooglePlus, "Google Plus")
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.btnClose)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnB.Location = New System.Drawing.Point(0, 0)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(292, 19)
        Me.pnB.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(265, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(27, 19)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pbTwitter
        '
        Me.pbTwitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTwitter.Image = CType(resources.GetObject("pbTwitter.Image"), System.Drawing.Image)
        Me.pbTwitter.Location = New System.Drawing.Point(12, 25)
        Me.pbTwitter.Name = "pbTwitter"
        Me.pbTwitter.Size = New System.Drawing.Size(32, 32)
        Me.pbTwitter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbTwitter.TabIndex = 0
        Me.pbTwitter.TabStop = False
        Me.tt1.SetToolTip(Me.pbTwitter, "Twitter")
        Me.tt1.OwnerDraw = True
        '
        'pbReddit
        '
        Me.pbReddit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbReddit.Image = CType(resources.GetObject("pbReddit.Image"), System.Drawing.Image)
        Me.pbReddit.Location = New System.Drawing.Point(245, 25)
        Me.pbReddit.Name = "pbReddit"
        Me.pbReddit.Size = New System.Drawing.Size(32, 32)
        Me.pbReddit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbReddit.TabIndex = 7
        Me.pbReddit.TabStop = False
        Me.tt1.SetToolTip(Me.pbReddit, "Reddit")
        '
        'frmShareOnline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 65)
        Me.Controls.Add(Me.pnMajor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmShareOnline"
        Me.Text = "frmShareOnline"
        Me.pnMajor.ResumeLayout(False)
        Me.pnMajor.PerformLayout()
        CType(Me.pbPinterest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTurl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbFacebook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGooglePlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnB.ResumeLayout(False)
        CType(Me.pbTwitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbReddit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents pbTwitter As System.Windows.Forms.PictureBox
    Friend WithEvents pbGooglePlus As System.Windows.Forms.PictureBox
    Friend WithEvents pbFacebook As System.Windows.Forms.PictureBox
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pbTurl As System.Windows.Forms.PictureBox
    Friend WithEvents pbGmail As System.Windows.Forms.PictureBox
    Friend WithEvents pbPinterest As System.Windows.Forms.PictureBox
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents pbReddit As System.Windows.Forms.PictureBox
End Class
