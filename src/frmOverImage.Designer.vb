<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOverImage))
        Me.pnB = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.gImage = New Gecko.GeckoWebBrowser()
        Me.pnB.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.PictureBox1)
        Me.pnB.Controls.Add(Me.lblDesc)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 358)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(620, 30)
        Me.pnB.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Enabled = False
        Me.lblDesc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDesc.Location = New System.Drawing.Point(28, 6)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(129, 15)
        Me.lblDesc.TabIndex = 0
        Me.lblDesc.Text = "Bellanex zoomed image "
        '
        'gImage
        '
        Me.gImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gImage.Location = New System.Drawing.Point(0, 0)
        Me.gImage.Name = "gImage"
        Me.gImage.NoDefaultContextMenu = True
        Me.gImage.Size = New System.Drawing.Size(620, 358)
        Me.gImage.TabIndex = 1
        Me.gImage.UseHttpActivityObserver = False
        '
        'frmOverImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(620, 388)
        Me.Controls.Add(Me.gImage)
        Me.Controls.Add(Me.pnB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOverImage"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zoomed Image"
        Me.pnB.ResumeLayout(False)
        Me.pnB.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents gImage As Gecko.GeckoWebBrowser
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
