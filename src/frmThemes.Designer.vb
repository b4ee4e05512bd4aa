<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThemes
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemes))
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnPic = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnBackDefault = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.pb8 = New System.Windows.Forms.PictureBox()
        Me.pb7 = New System.Windows.Forms.PictureBox()
        Me.pb6 = New System.Windows.Forms.PictureBox()
        Me.pb5 = New System.Windows.Forms.PictureBox()
        Me.pb4 = New System.Windows.Forms.PictureBox()
        Me.pb3 = New System.Windows.Forms.PictureBox()
        Me.pb2 = New System.Windows.Forms.PictureBox()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.pnPic.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pb8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnPic
        '
        Me.pnPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.pnPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPic.Controls.Add(Me.Panel1)
        Me.pnPic.Controls.Add(Me.pb8)
        Me.pnPic.Controls.Add(Me.pb7)
        Me.pnPic.Controls.Add(Me.pb6)
        Me.pnPic.Controls.Add(Me.pb5)
        Me.pnPic.Controls.Add(Me.pb4)
        Me.pnPic.Controls.Add(Me.pb3)
        Me.pnPic.Controls.Add(Me.pb2)
        Me.pnPic.Controls.Add(Me.pb1)
        Me.pnPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPic.Location = New System.Drawing.Point(0, 0)
        Me.pnPic.Name = "pnPic"
        Me.pnPic.Size = New System.Drawing.Size(707, 358)
        Me.pnPic.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnBackDefault)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnRestore)
        Me.Panel1.Location = New System.Drawing.Point(-1, 308)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(724, 60)
        Me.Panel1.TabIndex = 12
        '
        'btnBackDefault
        '
        Me.btnBackDefault.BackColor = System.Drawing.Color.Transparent
        Me.btnBackDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBackDefault.Location = New System.Drawing.Point(28, 13)
        Me.btnBackDefault.Name = "btnBackDefault"
        Me.btnBackDefault.Size = New System.Drawing.Size(154, 27)
        Me.btnBackDefault.TabIndex = 11
        Me.btnBackDefault.Text = "Default background"
        Me.btnBackDefault.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(591, 13)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 27)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnRestore
        '
        Me.btnRestore.BackColor = System.Drawing.Color.Transparent
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRestore.Location = New System.Drawing.Point(478, 13)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(107, 27)
        Me.btnRestore.TabIndex = 10
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.UseVisualStyleBackColor = False
        '
        'pb8
        '
        Me.pb8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb8.Image = My.Resources.Resources.Nuevo
        Me.pb8.Location = New System.Drawing.Point(539, 162)
        Me.pb8.Name = "pb8"
        Me.pb8.Size = New System.Drawing.Size(154, 135)
        Me.pb8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb8.TabIndex = 7
        Me.pb8.TabStop = False
        '
        'pb7
        '
        Me.pb7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb7.Image = My.Resources.Resources.Nuevo
        Me.pb7.Location = New System.Drawing.Point(370, 162)
        Me.pb7.Name = "pb7"
        Me.pb7.Size = New System.Drawing.Size(151, 135)
        Me.pb7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb7.TabIndex = 6
        Me.pb7.TabStop = False
        '
        'pb6
        '
        Me.pb6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb6.Image = My.Resources.Resources.Sky
        Me.pb6.Location = New System.Drawing.Point(198, 162)
        Me.pb6.Name = "pb6"
        Me.pb6.Size = New System.Drawing.Size(156, 135)
        Me.pb6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb6.TabIndex = 5
        Me.pb6.TabStop = False
        '
        'pb5
        '
        Me.pb5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb5.Image = My.Resources.Resources.UltraLight
        Me.pb5.Location = New System.Drawing.Point(27, 162)
        Me.pb5.Name = "pb5"
        Me.pb5.Size = New System.Drawing.Size(154, 135)
        Me.pb5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb5.TabIndex = 4
        Me.pb5.TabStop = False
        '
        'pb4
        '
        Me.pb4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb4.Image = My.Resources.Resources.Glass
        Me.pb4.Location = New System.Drawing.Point(539, 12)
        Me.pb4.Name = "pb4"
        Me.pb4.Size = New System.Drawing.Size(154, 134)
        Me.pb4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb4.TabIndex = 3
        Me.pb4.TabStop = False
        '
        'pb3
        '
        Me.pb3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb3.Image = My.Resources.Resources.Vista
        Me.pb3.Location = New System.Drawing.Point(370, 12)
        Me.pb3.Name = "pb3"
        Me.pb3.Size = New System.Drawing.Size(151, 134)
        Me.pb3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb3.TabIndex = 2
        Me.pb3.TabStop = False
        '
        'pb2
        '
        Me.pb2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb2.Image = My.Resources.Resources.Def
        Me.pb2.Location = New System.Drawing.Point(198, 12)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(156, 134)
        Me.pb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb2.TabIndex = 1
        Me.pb2.TabStop = False
        '
        'pb1
        '
        Me.pb1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb1.Image = CType(resources.GetObject("pb1.Image"), System.Drawing.Image)
        Me.pb1.Location = New System.Drawing.Point(27, 12)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(154, 134)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb1.TabIndex = 0
        Me.pb1.TabStop = False
        '
        'frmThemes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 358)
        Me.Controls.Add(Me.pnPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmThemes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select program background"
        Me.pnPic.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.pb8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents pnPic As System.Windows.Forms.Panel
    Friend WithEvents pb8 As System.Windows.Forms.PictureBox
    Friend WithEvents pb7 As System.Windows.Forms.PictureBox
    Friend WithEvents pb6 As System.Windows.Forms.PictureBox
    Friend WithEvents pb5 As System.Windows.Forms.PictureBox
    Friend WithEvents pb4 As System.Windows.Forms.PictureBox
    Friend WithEvents pb3 As System.Windows.Forms.PictureBox
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents btnBackDefault As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
