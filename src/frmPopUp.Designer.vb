<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPopUp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPopUp))
        Me.btnAllowOnce = New System.Windows.Forms.Button()
        Me.btnAllowP = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.btnMoreLess = New System.Windows.Forms.Button()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAllowOnce
        '
        Me.btnAllowOnce.BackColor = System.Drawing.Color.White
        Me.btnAllowOnce.FlatAppearance.BorderSize = 0
        Me.btnAllowOnce.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllowOnce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllowOnce.Location = New System.Drawing.Point(53, 8)
        Me.btnAllowOnce.Name = "btnAllowOnce"
        Me.btnAllowOnce.Size = New System.Drawing.Size(180, 23)
        Me.btnAllowOnce.TabIndex = 0
        Me.btnAllowOnce.Text = "Allow Once"
        Me.btnAllowOnce.UseVisualStyleBackColor = False
        '
        'btnAllowP
        '
        Me.btnAllowP.BackColor = System.Drawing.Color.White
        Me.btnAllowP.FlatAppearance.BorderSize = 0
        Me.btnAllowP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllowP.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllowP.Location = New System.Drawing.Point(53, 39)
        Me.btnAllowP.Name = "btnAllowP"
        Me.btnAllowP.Size = New System.Drawing.Size(180, 25)
        Me.btnAllowP.TabIndex = 1
        Me.btnAllowP.Text = "Allow Permanently"
        Me.btnAllowP.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(53, 71)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(180, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'txtUrl
        '
        Me.txtUrl.Location = New System.Drawing.Point(12, 108)
        Me.txtUrl.Multiline = True
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(207, 50)
        Me.txtUrl.TabIndex = 4
        '
        'btnMoreLess
        '
        Me.btnMoreLess.BackColor = System.Drawing.Color.White
        Me.btnMoreLess.FlatAppearance.BorderSize = 0
        Me.btnMoreLess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoreLess.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnMoreLess.ImageKey = "1399247267_icon-arrow-down-b.png"
        Me.btnMoreLess.ImageList = Me.imgList
        Me.btnMoreLess.Location = New System.Drawing.Point(14, 71)
        Me.btnMoreLess.Name = "btnMoreLess"
        Me.btnMoreLess.Size = New System.Drawing.Size(28, 23)
        Me.btnMoreLess.TabIndex = 5
        Me.btnMoreLess.UseVisualStyleBackColor = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1399247267_icon-arrow-down-b.png")
        Me.imgList.Images.SetKeyName(1, "1399247259_icon-arrow-up-b.png")
        '
        'frmPopUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(235, 99)
        Me.Controls.Add(Me.btnMoreLess)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnAllowP)
        Me.Controls.Add(Me.btnAllowOnce)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPopUp"
        Me.Text = "frmPopUp"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAllowOnce As System.Windows.Forms.Button
    Friend WithEvents btnAllowP As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents btnMoreLess As System.Windows.Forms.Button
    Friend WithEvents imgList As System.Windows.Forms.ImageList
End Class
