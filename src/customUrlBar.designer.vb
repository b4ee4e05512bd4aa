<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class customUrlBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(customUrlBar))
        Me.tmOff = New System.Windows.Forms.Timer(Me.components)
        Me.ts1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFoward = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFav = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnHome = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tmCan = New System.Windows.Forms.Timer(Me.components)
        Me.ts1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts1
        '
        Me.ts1.AutoSize = False
        Me.ts1.BackColor = System.Drawing.Color.Transparent
        Me.ts1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ts1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ts1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnBack, Me.tsbtnFoward, Me.tsbtnFav, Me.tsbtnHome, Me.tsbtnClose})
        Me.ts1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ts1.Location = New System.Drawing.Point(0, 0)
        Me.ts1.Name = "ts1"
        Me.ts1.Size = New System.Drawing.Size(460, 38)
        Me.ts1.TabIndex = 11
        '
        'tsbtnBack
        '
        Me.tsbtnBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnBack.Image = CType(resources.GetObject("tsbtnBack.Image"), System.Drawing.Image)
        Me.tsbtnBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBack.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.tsbtnBack.Name = "tsbtnBack"
        Me.tsbtnBack.Size = New System.Drawing.Size(28, 35)
        '
        'tsbtnFoward
        '
        Me.tsbtnFoward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFoward.Image = CType(resources.GetObject("tsbtnFoward.Image"), System.Drawing.Image)
        Me.tsbtnFoward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFoward.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.tsbtnFoward.Name = "tsbtnFoward"
        Me.tsbtnFoward.Size = New System.Drawing.Size(28, 35)
        '
        'tsbtnFav
        '
        Me.tsbtnFav.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFav.Image = CType(resources.GetObject("tsbtnFav.Image"), System.Drawing.Image)
        Me.tsbtnFav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFav.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.tsbtnFav.Name = "tsbtnFav"
        Me.tsbtnFav.Size = New System.Drawing.Size(28, 35)
        '
        'tsbtnHome
        '
        Me.tsbtnHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnHome.Image = CType(resources.GetObject("tsbtnHome.Image"), System.Drawing.Image)
        Me.tsbtnHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHome.Name = "tsbtnHome"
        Me.tsbtnHome.Size = New System.Drawing.Size(28, 35)
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnClose.Image = CType(resources.GetObject("tsbtnClose.Image"), System.Drawing.Image)
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(28, 35)
        '
        'tmCan
        '
        '
        'customUrlBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.ts1)
        Me.Name = "customUrlBar"
        Me.Size = New System.Drawing.Size(460, 38)
        Me.ts1.ResumeLayout(False)
        Me.ts1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmOff As System.Windows.Forms.Timer
    Friend WithEvents ts1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFav As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFoward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmCan As System.Windows.Forms.Timer

End Class
