<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class urlBarMenu
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(urlBarMenu))
        Me.imglist = New System.Windows.Forms.ImageList(Me.components)
        Me.pBox = New System.Windows.Forms.PictureBox()
        Me.lblYoutube = New System.Windows.Forms.Label()
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imglist
        '
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist.Images.SetKeyName(0, "1399202523_refresh.png")
        Me.imglist.Images.SetKeyName(1, "1430415414_stop.png")
        Me.imglist.Images.SetKeyName(2, "1452469834_black_5_favorite_star.png")
        Me.imglist.Images.SetKeyName(3, "1408359232_star.png")
        Me.imglist.Images.SetKeyName(4, "1452223610_miscellaneous-07.png")
        Me.imglist.Images.SetKeyName(5, "1452223627_miscellaneous-08.png")
        '
        'pBox
        '
        Me.pBox.BackColor = System.Drawing.Color.Snow
        Me.pBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.pBox.Image = My.Resources.Resources.youtubeIcon
        Me.pBox.Location = New System.Drawing.Point(0, 0)
        Me.pBox.Name = "pBox"
        Me.pBox.Size = New System.Drawing.Size(24, 29)
        Me.pBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pBox.TabIndex = 0
        Me.pBox.TabStop = False
        '
        'lblYoutube
        '
        Me.lblYoutube.BackColor = System.Drawing.Color.MistyRose
        Me.lblYoutube.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblYoutube.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblYoutube.Location = New System.Drawing.Point(24, 0)
        Me.lblYoutube.Name = "lblYoutube"
        Me.lblYoutube.Size = New System.Drawing.Size(270, 29)
        Me.lblYoutube.TabIndex = 1
        Me.lblYoutube.Text = "Youtube download detected"
        Me.lblYoutube.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'urlBarMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MistyRose
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblYoutube)
        Me.Controls.Add(Me.pBox)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Name = "urlBarMenu"
        Me.Size = New System.Drawing.Size(293, 29)
        CType(Me.pBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imglist As System.Windows.Forms.ImageList
    Friend WithEvents pBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblYoutube As System.Windows.Forms.Label

End Class
