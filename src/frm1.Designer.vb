<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm1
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
        Me.pc1 = New System.Windows.Forms.PictureBox()
        Me.lblSize = New System.Windows.Forms.Label()
        CType(Me.pc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pc1
        '
        Me.pc1.BackColor = System.Drawing.Color.SkyBlue
        Me.pc1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pc1.Location = New System.Drawing.Point(44, 57)
        Me.pc1.Name = "pc1"
        Me.pc1.Size = New System.Drawing.Size(201, 146)
        Me.pc1.TabIndex = 0
        Me.pc1.TabStop = False
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.BackColor = System.Drawing.Color.Transparent
        Me.lblSize.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize.ForeColor = System.Drawing.Color.Gold
        Me.lblSize.Location = New System.Drawing.Point(55, 70)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(13, 15)
        Me.lblSize.TabIndex = 1
        Me.lblSize.Text = "?"
        '
        'frm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(512, 427)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.pc1)
        Me.Cursor = System.Windows.Forms.Cursors.Cross
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm1"
        Me.Opacity = 0.7R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm1"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.SkyBlue
        CType(Me.pc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pc1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSize As System.Windows.Forms.Label
End Class
