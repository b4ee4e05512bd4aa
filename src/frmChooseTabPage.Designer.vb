<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChooseTabPage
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
        Me.pnTabPages = New System.Windows.Forms.Panel()
        Me.btnCapture = New System.Windows.Forms.Button()
        Me.tmPic = New System.Windows.Forms.Timer(Me.components)
        Me.btnCapture1 = New System.Windows.Forms.Button()
        Me.btnSource = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnSetHomePage = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'pnTabPages
        '
        Me.pnTabPages.AutoScroll = True
        Me.pnTabPages.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnTabPages.BackColor = System.Drawing.Color.White
        Me.pnTabPages.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.pnTabPages.Location = New System.Drawing.Point(15, 12)
        Me.pnTabPages.Name = "pnTabPages"
        Me.pnTabPages.Size = New System.Drawing.Size(382, 165)
        Me.pnTabPages.TabIndex = 0
        '
        'btnCapture
        '
        Me.btnCapture.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCapture.FlatAppearance.BorderSize = 2
        Me.btnCapture.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCapture.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCapture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapture.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCapture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCapture.Location = New System.Drawing.Point(269, 183)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(115, 27)
        Me.btnCapture.TabIndex = 13
        Me.btnCapture.Text = "Capture"
        Me.btnCapture.UseVisualStyleBackColor = True
        '
        'tmPic
        '
        '
        'btnCapture1
        '
        Me.btnCapture1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCapture1.FlatAppearance.BorderSize = 2
        Me.btnCapture1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCapture1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCapture1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapture1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCapture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCapture1.Location = New System.Drawing.Point(269, 183)
        Me.btnCapture1.Name = "btnCapture1"
        Me.btnCapture1.Size = New System.Drawing.Size(115, 27)
        Me.btnCapture1.TabIndex = 14
        Me.btnCapture1.Text = "Capture"
        Me.btnCapture1.UseVisualStyleBackColor = True
        '
        'btnSource
        '
        Me.btnSource.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSource.FlatAppearance.BorderSize = 2
        Me.btnSource.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSource.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSource.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSource.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSource.Location = New System.Drawing.Point(269, 183)
        Me.btnSource.Name = "btnSource"
        Me.btnSource.Size = New System.Drawing.Size(115, 27)
        Me.btnSource.TabIndex = 15
        Me.btnSource.Text = "Source"
        Me.btnSource.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCopy.FlatAppearance.BorderSize = 2
        Me.btnCopy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCopy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopy.Location = New System.Drawing.Point(269, 183)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(115, 27)
        Me.btnCopy.TabIndex = 16
        Me.btnCopy.Text = "Copy from"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnSetHomePage
        '
        Me.btnSetHomePage.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSetHomePage.FlatAppearance.BorderSize = 2
        Me.btnSetHomePage.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSetHomePage.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSetHomePage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetHomePage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetHomePage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetHomePage.Location = New System.Drawing.Point(269, 183)
        Me.btnSetHomePage.Name = "btnSetHomePage"
        Me.btnSetHomePage.Size = New System.Drawing.Size(115, 27)
        Me.btnSetHomePage.TabIndex = 17
        Me.btnSetHomePage.Text = "OK"
        Me.btnSetHomePage.UseVisualStyleBackColor = True
        '
        'frmChooseTabPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(412, 215)
        Me.Controls.Add(Me.btnSetHomePage)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnSource)
        Me.Controls.Add(Me.btnCapture1)
        Me.Controls.Add(Me.btnCapture)
        Me.Controls.Add(Me.pnTabPages)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChooseTabPage"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnTabPages As System.Windows.Forms.Panel
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents tmPic As System.Windows.Forms.Timer
    Friend WithEvents btnCapture1 As System.Windows.Forms.Button
    Friend WithEvents btnSource As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnSetHomePage As System.Windows.Forms.Button
End Class
