<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurboWindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTurboWindow))
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.lblVelocity = New System.Windows.Forms.Label()
        Me.lblSaving = New System.Windows.Forms.Label()
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnB = New System.Windows.Forms.Panel()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnT.SuspendLayout()
        Me.SuspendLayout()
        '
        'pb1
        '
        Me.pb1.Image = CType(resources.GetObject("pb1.Image"), System.Drawing.Image)
        Me.pb1.Location = New System.Drawing.Point(12, 30)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(95, 57)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb1.TabIndex = 0
        Me.pb1.TabStop = False
        '
        'lblVelocity
        '
        Me.lblVelocity.AutoSize = True
        Me.lblVelocity.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblVelocity.Location = New System.Drawing.Point(113, 40)
        Me.lblVelocity.Name = "lblVelocity"
        Me.lblVelocity.Size = New System.Drawing.Size(48, 15)
        Me.lblVelocity.TabIndex = 1
        Me.lblVelocity.Text = "Velocity"
        '
        'lblSaving
        '
        Me.lblSaving.AutoSize = True
        Me.lblSaving.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblSaving.Location = New System.Drawing.Point(114, 65)
        Me.lblSaving.Name = "lblSaving"
        Me.lblSaving.Size = New System.Drawing.Size(42, 15)
        Me.lblSaving.TabIndex = 2
        Me.lblSaving.Text = "Saving"
        '
        'pnT
        '
        Me.pnT.BackColor = System.Drawing.Color.Transparent
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(324, 22)
        Me.pnT.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(298, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 22)
        Me.btnClose.TabIndex = 29
        Me.btnClose.Text = "X"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnB
        '
        Me.pnB.BackColor = System.Drawing.Color.Transparent
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.pnB.Location = New System.Drawing.Point(0, 93)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(324, 13)
        Me.pnB.TabIndex = 4
        '
        'frmTurboWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(324, 106)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.pnT)
        Me.Controls.Add(Me.lblSaving)
        Me.Controls.Add(Me.lblVelocity)
        Me.Controls.Add(Me.pb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTurboWindow"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmTurboWindow"
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnT.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVelocity As System.Windows.Forms.Label
    Friend WithEvents lblSaving As System.Windows.Forms.Label
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnB As System.Windows.Forms.Panel
End Class
