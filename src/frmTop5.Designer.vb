<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTop5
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.c1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnT1 = New System.Windows.Forms.Panel()
        Me.ll1 = New System.Windows.Forms.LinkLabel()
        Me.pnLeft = New System.Windows.Forms.Panel()
        Me.pnT5 = New System.Windows.Forms.Panel()
        Me.ll5 = New System.Windows.Forms.LinkLabel()
        Me.pnT4 = New System.Windows.Forms.Panel()
        Me.ll4 = New System.Windows.Forms.LinkLabel()
        Me.pnT3 = New System.Windows.Forms.Panel()
        Me.ll3 = New System.Windows.Forms.LinkLabel()
        Me.pnT2 = New System.Windows.Forms.Panel()
        Me.ll2 = New System.Windows.Forms.LinkLabel()
        Me.pnT.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnT1.SuspendLayout()
        Me.pnLeft.SuspendLayout()
        Me.pnT5.SuspendLayout()
        Me.pnT4.SuspendLayout()
        Me.pnT3.SuspendLayout()
        Me.pnT2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnT
        '
        Me.pnT.BackColor = System.Drawing.Color.Transparent
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(494, 22)
        Me.pnT.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(468, 0)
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
        Me.pnB.Location = New System.Drawing.Point(0, 212)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(494, 21)
        Me.pnB.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.c1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(292, 190)
        Me.Panel1.TabIndex = 7
        '
        'c1
        '
        ChartArea2.Name = "ChartArea1"
        Me.c1.ChartAreas.Add(ChartArea2)
        Me.c1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.c1.Legends.Add(Legend2)
        Me.c1.Location = New System.Drawing.Point(0, 0)
        Me.c1.Name = "c1"
        Series2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series2.ChartArea = "ChartArea1"
        Series2.IsValueShownAsLabel = True
        Series2.LabelToolTip = "#VALX{N}"
        Series2.Legend = "Legend1"
        Series2.Name = "Grafico 1"
        Series2.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Me.c1.Series.Add(Series2)
        Me.c1.Size = New System.Drawing.Size(292, 190)
        Me.c1.TabIndex = 0
        Me.c1.Text = "Chart1"
        '
        'pnT1
        '
        Me.pnT1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnT1.Controls.Add(Me.ll1)
        Me.pnT1.Location = New System.Drawing.Point(9, 10)
        Me.pnT1.Name = "pnT1"
        Me.pnT1.Size = New System.Drawing.Size(181, 21)
        Me.pnT1.TabIndex = 5
        '
        'll1
        '
        Me.ll1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ll1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ll1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll1.Location = New System.Drawing.Point(0, 0)
        Me.ll1.Name = "ll1"
        Me.ll1.Size = New System.Drawing.Size(177, 17)
        Me.ll1.TabIndex = 0
        Me.ll1.TabStop = True
        Me.ll1.Text = "Top 1"
        '
        'pnLeft
        '
        Me.pnLeft.BackColor = System.Drawing.Color.Transparent
        Me.pnLeft.Controls.Add(Me.pnT5)
        Me.pnLeft.Controls.Add(Me.pnT4)
        Me.pnLeft.Controls.Add(Me.pnT3)
        Me.pnLeft.Controls.Add(Me.pnT2)
        Me.pnLeft.Controls.Add(Me.pnT1)
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnLeft.Location = New System.Drawing.Point(292, 22)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.Size = New System.Drawing.Size(202, 190)
        Me.pnLeft.TabIndex = 6
        '
        'pnT5
        '
        Me.pnT5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnT5.Controls.Add(Me.ll5)
        Me.pnT5.Location = New System.Drawing.Point(9, 145)
        Me.pnT5.Name = "pnT5"
        Me.pnT5.Size = New System.Drawing.Size(181, 20)
        Me.pnT5.TabIndex = 6
        '
        'll5
        '
        Me.ll5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ll5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ll5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll5.Location = New System.Drawing.Point(0, 0)
        Me.ll5.Name = "ll5"
        Me.ll5.Size = New System.Drawing.Size(177, 16)
        Me.ll5.TabIndex = 0
        Me.ll5.TabStop = True
        Me.ll5.Text = "Top 5"
        '
        'pnT4
        '
        Me.pnT4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnT4.Controls.Add(Me.ll4)
        Me.pnT4.Location = New System.Drawing.Point(9, 112)
        Me.pnT4.Name = "pnT4"
        Me.pnT4.Size = New System.Drawing.Size(181, 22)
        Me.pnT4.TabIndex = 8
        '
        'll4
        '
        Me.ll4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ll4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ll4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll4.Location = New System.Drawing.Point(0, 0)
        Me.ll4.Name = "ll4"
        Me.ll4.Size = New System.Drawing.Size(177, 18)
        Me.ll4.TabIndex = 0
        Me.ll4.TabStop = True
        Me.ll4.Text = "Top 4"
        '
        'pnT3
        '
        Me.pnT3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnT3.Controls.Add(Me.ll3)
        Me.pnT3.Location = New System.Drawing.Point(9, 80)
        Me.pnT3.Name = "pnT3"
        Me.pnT3.Size = New System.Drawing.Size(181, 19)
        Me.pnT3.TabIndex = 7
        '
        'll3
        '
        Me.ll3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ll3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ll3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll3.Location = New System.Drawing.Point(0, 0)
        Me.ll3.Name = "ll3"
        Me.ll3.Size = New System.Drawing.Size(177, 15)
        Me.ll3.TabIndex = 0
        Me.ll3.TabStop = True
        Me.ll3.Text = "Top 3"
        '
        'pnT2
        '
        Me.pnT2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnT2.Controls.Add(Me.ll2)
        Me.pnT2.Location = New System.Drawing.Point(9, 43)
        Me.pnT2.Name = "pnT2"
        Me.pnT2.Size = New System.Drawing.Size(181, 21)
        Me.pnT2.TabIndex = 6
        '
        'll2
        '
        Me.ll2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ll2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ll2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll2.Location = New System.Drawing.Point(0, 0)
        Me.ll2.Name = "ll2"
        Me.ll2.Size = New System.Drawing.Size(177, 17)
        Me.ll2.TabIndex = 0
        Me.ll2.TabStop = True
        Me.ll2.Text = "Top 2"
        '
        'frmTop5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(494, 233)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnLeft)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.pnT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTop5"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmTop5"
        Me.pnT.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.c1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnT1.ResumeLayout(False)
        Me.pnLeft.ResumeLayout(False)
        Me.pnT5.ResumeLayout(False)
        Me.pnT4.ResumeLayout(False)
        Me.pnT3.ResumeLayout(False)
        Me.pnT2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents c1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents pnT1 As System.Windows.Forms.Panel
    Friend WithEvents ll1 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnLeft As System.Windows.Forms.Panel
    Friend WithEvents pnT5 As System.Windows.Forms.Panel
    Friend WithEvents ll5 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnT4 As System.Windows.Forms.Panel
    Friend WithEvents ll4 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnT3 As System.Windows.Forms.Panel
    Friend WithEvents ll3 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnT2 As System.Windows.Forms.Panel
    Friend WithEvents ll2 As System.Windows.Forms.LinkLabel
End Class
