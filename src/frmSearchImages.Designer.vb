<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchImages
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchImages))
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnBackward = New System.Windows.Forms.Button()
        Me.btnFoward = New System.Windows.Forms.Button()
        Me.pb6 = New System.Windows.Forms.PictureBox()
        Me.pb3 = New System.Windows.Forms.PictureBox()
        Me.pb5 = New System.Windows.Forms.PictureBox()
        Me.pb4 = New System.Windows.Forms.PictureBox()
        Me.pb2 = New System.Windows.Forms.PictureBox()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.rbStrech = New System.Windows.Forms.RadioButton()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnT.SuspendLayout()
        CType(Me.pb6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMajor.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnT
        '
        Me.pnT.BackColor = System.Drawing.Color.Transparent
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(425, 28)
        Me.pnT.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(391, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(34, 28)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnBackward
        '
        Me.btnBackward.BackColor = System.Drawing.Color.Transparent
        Me.btnBackward.FlatAppearance.BorderSize = 0
        Me.btnBackward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackward.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackward.ForeColor = System.Drawing.Color.Black
        Me.btnBackward.Location = New System.Drawing.Point(11, 294)
        Me.btnBackward.Name = "btnBackward"
        Me.btnBackward.Size = New System.Drawing.Size(40, 32)
        Me.btnBackward.TabIndex = 8
        Me.btnBackward.Text = "<<"
        Me.btnBackward.UseVisualStyleBackColor = False
        '
        'btnFoward
        '
        Me.btnFoward.BackColor = System.Drawing.Color.Transparent
        Me.btnFoward.FlatAppearance.BorderSize = 0
        Me.btnFoward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFoward.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFoward.ForeColor = System.Drawing.Color.Black
        Me.btnFoward.Location = New System.Drawing.Point(373, 293)
        Me.btnFoward.Name = "btnFoward"
        Me.btnFoward.Size = New System.Drawing.Size(40, 32)
        Me.btnFoward.TabIndex = 7
        Me.btnFoward.Text = ">>"
        Me.btnFoward.UseVisualStyleBackColor = False
        '
        'pb6
        '
        Me.pb6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pb6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb6.Location = New System.Drawing.Point(272, 136)
        Me.pb6.Name = "pb6"
        Me.pb6.Size = New System.Drawing.Size(128, 128)
        Me.pb6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb6.TabIndex = 6
        Me.pb6.TabStop = False
        '
        'pb3
        '
        Me.pb3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pb3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb3.InitialImage = CType(resources.GetObject("pb3.InitialImage"), System.Drawing.Image)
        Me.pb3.Location = New System.Drawing.Point(272, 2)
        Me.pb3.Name = "pb3"
        Me.pb3.Size = New System.Drawing.Size(128, 128)
        Me.pb3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb3.TabIndex = 5
        Me.pb3.TabStop = False
        '
        'pb5
        '
        Me.pb5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pb5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb5.Location = New System.Drawing.Point(138, 136)
        Me.pb5.Name = "pb5"
        Me.pb5.Size = New System.Drawing.Size(128, 128)
        Me.pb5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb5.TabIndex = 4
        Me.pb5.TabStop = False
        '
        'pb4
        '
        Me.pb4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb4.Location = New System.Drawing.Point(4, 136)
        Me.pb4.Name = "pb4"
        Me.pb4.Size = New System.Drawing.Size(128, 128)
        Me.pb4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb4.TabIndex = 3
        Me.pb4.TabStop = False
        '
        'pb2
        '
        Me.pb2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb2.InitialImage = CType(resources.GetObject("pb2.InitialImage"), System.Drawing.Image)
        Me.pb2.Location = New System.Drawing.Point(138, 2)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(128, 128)
        Me.pb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb2.TabIndex = 2
        Me.pb2.TabStop = False
        '
        'pb1
        '
        Me.pb1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb1.InitialImage = CType(resources.GetObject("pb1.InitialImage"), System.Drawing.Image)
        Me.pb1.Location = New System.Drawing.Point(4, 2)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(128, 128)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb1.TabIndex = 1
        Me.pb1.TabStop = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1456715370_download.png")
        '
        'pnMajor
        '
        Me.pnMajor.BackColor = System.Drawing.Color.White
        Me.pnMajor.Controls.Add(Me.rbStrech)
        Me.pnMajor.Controls.Add(Me.rbNormal)
        Me.pnMajor.Controls.Add(Me.lblCount)
        Me.pnMajor.Controls.Add(Me.Panel1)
        Me.pnMajor.Controls.Add(Me.btnBackward)
        Me.pnMajor.Controls.Add(Me.btnFoward)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 28)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(425, 329)
        Me.pnMajor.TabIndex = 4
        '
        'rbStrech
        '
        Me.rbStrech.AutoSize = True
        Me.rbStrech.Location = New System.Drawing.Point(85, 4)
        Me.rbStrech.Name = "rbStrech"
        Me.rbStrech.Size = New System.Drawing.Size(56, 17)
        Me.rbStrech.TabIndex = 13
        Me.rbStrech.TabStop = True
        Me.rbStrech.Text = "Strech"
        Me.rbStrech.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        Me.rbNormal.AutoSize = True
        Me.rbNormal.Location = New System.Drawing.Point(15, 4)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(58, 17)
        Me.rbNormal.TabIndex = 12
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "Normal"
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(57, 303)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(310, 23)
        Me.lblCount.TabIndex = 11
        Me.lblCount.Text = "?"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.pb1)
        Me.Panel1.Controls.Add(Me.pb5)
        Me.Panel1.Controls.Add(Me.pb4)
        Me.Panel1.Controls.Add(Me.pb3)
        Me.Panel1.Controls.Add(Me.pb2)
        Me.Panel1.Controls.Add(Me.pb6)
        Me.Panel1.Location = New System.Drawing.Point(11, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(403, 266)
        Me.Panel1.TabIndex = 10
        '
        'frmSearchImages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(425, 357)
        Me.Controls.Add(Me.pnMajor)
        Me.Controls.Add(Me.pnT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearchImages"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search website images"
        Me.pnT.ResumeLayout(False)
        CType(Me.pb6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMajor.ResumeLayout(False)
        Me.pnMajor.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents pb6 As System.Windows.Forms.PictureBox
    Friend WithEvents pb3 As System.Windows.Forms.PictureBox
    Friend WithEvents pb5 As System.Windows.Forms.PictureBox
    Friend WithEvents pb4 As System.Windows.Forms.PictureBox
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBackward As System.Windows.Forms.Button
    Friend WithEvents btnFoward As System.Windows.Forms.Button
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents rbStrech As System.Windows.Forms.RadioButton
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
End Class
