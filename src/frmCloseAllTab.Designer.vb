<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseAllTab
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
        Me.cb1 = New System.Windows.Forms.CheckBox()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCloseAll = New System.Windows.Forms.Button()
        Me.btnCloseCurrent = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cb1
        '
        Me.cb1.AutoSize = True
        Me.cb1.BackColor = System.Drawing.Color.Transparent
        Me.cb1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cb1.Location = New System.Drawing.Point(12, 79)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(117, 17)
        Me.cb1.TabIndex = 0
        Me.cb1.Text = "Don't ask me again"
        Me.cb1.UseVisualStyleBackColor = False
        '
        'textBox1
        '
        Me.textBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.textBox1.Font = New System.Drawing.Font("Meiryo", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.textBox1.Location = New System.Drawing.Point(0, 9)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(375, 57)
        Me.textBox1.TabIndex = 5
        Me.textBox1.Text = "Text here" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.textBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Firebrick
        Me.btnClose.Location = New System.Drawing.Point(275, 116)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 27)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnCloseAll
        '
        Me.btnCloseAll.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCloseAll.Location = New System.Drawing.Point(152, 116)
        Me.btnCloseAll.Name = "btnCloseAll"
        Me.btnCloseAll.Size = New System.Drawing.Size(117, 27)
        Me.btnCloseAll.TabIndex = 7
        Me.btnCloseAll.Text = "Close all"
        Me.btnCloseAll.UseVisualStyleBackColor = False
        '
        'btnCloseCurrent
        '
        Me.btnCloseCurrent.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseCurrent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCloseCurrent.Location = New System.Drawing.Point(34, 116)
        Me.btnCloseCurrent.Name = "btnCloseCurrent"
        Me.btnCloseCurrent.Size = New System.Drawing.Size(112, 27)
        Me.btnCloseCurrent.TabIndex = 8
        Me.btnCloseCurrent.Text = "Close current"
        Me.btnCloseCurrent.UseVisualStyleBackColor = False
        '
        'frmCloseAllTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(376, 155)
        Me.Controls.Add(Me.btnCloseCurrent)
        Me.Controls.Add(Me.btnCloseAll)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.cb1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCloseAllTab"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Close tabs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb1 As System.Windows.Forms.CheckBox
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCloseAll As System.Windows.Forms.Button
    Friend WithEvents btnCloseCurrent As System.Windows.Forms.Button
End Class
