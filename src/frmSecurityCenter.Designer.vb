<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurityCenter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSecurityCenter))
        Me.tcExceptions = New System.Windows.Forms.TabControl()
        Me.tp1 = New System.Windows.Forms.TabPage()
        Me.btnAdd1 = New System.Windows.Forms.Button()
        Me.txtPopUp = New System.Windows.Forms.TextBox()
        Me.btnRemoveAll1 = New System.Windows.Forms.Button()
        Me.btnRemove1 = New System.Windows.Forms.Button()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.tp2 = New System.Windows.Forms.TabPage()
        Me.btnAdd2 = New System.Windows.Forms.Button()
        Me.txtBs = New System.Windows.Forms.TextBox()
        Me.btnRemoveAll2 = New System.Windows.Forms.Button()
        Me.btnRemove2 = New System.Windows.Forms.Button()
        Me.lb2 = New System.Windows.Forms.ListBox()
        Me.tp3 = New System.Windows.Forms.TabPage()
        Me.btnAdd3 = New System.Windows.Forms.Button()
        Me.txtPs = New System.Windows.Forms.TextBox()
        Me.btnRemoveAll3 = New System.Windows.Forms.Button()
        Me.btnRemove3 = New System.Windows.Forms.Button()
        Me.lb3 = New System.Windows.Forms.ListBox()
        Me.tp4 = New System.Windows.Forms.TabPage()
        Me.btnAdd4 = New System.Windows.Forms.Button()
        Me.txtCert = New System.Windows.Forms.TextBox()
        Me.btnRemoveAll4 = New System.Windows.Forms.Button()
        Me.btnRemove4 = New System.Windows.Forms.Button()
        Me.lb4 = New System.Windows.Forms.ListBox()
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.tcExceptions.SuspendLayout()
        Me.tp1.SuspendLayout()
        Me.tp2.SuspendLayout()
        Me.tp3.SuspendLayout()
        Me.tp4.SuspendLayout()
        Me.pnMajor.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcExceptions
        '
        Me.tcExceptions.Controls.Add(Me.tp1)
        Me.tcExceptions.Controls.Add(Me.tp2)
        Me.tcExceptions.Controls.Add(Me.tp3)
        Me.tcExceptions.Controls.Add(Me.tp4)
        Me.tcExceptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcExceptions.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tcExceptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tcExceptions.Location = New System.Drawing.Point(0, 0)
        Me.tcExceptions.Name = "tcExceptions"
        Me.tcExceptions.SelectedIndex = 0
        Me.tcExceptions.Size = New System.Drawing.Size(542, 377)
        Me.tcExceptions.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tcExceptions.TabIndex = 0
        '
        'tp1
        '
        Me.tp1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tp1.Controls.Add(Me.btnAdd1)
        Me.tp1.Controls.Add(Me.txtPopUp)
        Me.tp1.Controls.Add(Me.btnRemoveAll1)
        Me.tp1.Controls.Add(Me.btnRemove1)
        Me.tp1.Controls.Add(Me.lb1)
        Me.tp1.Location = New System.Drawing.Point(4, 24)
        Me.tp1.Name = "tp1"
        Me.tp1.Padding = New System.Windows.Forms.Padding(3)
        Me.tp1.Size = New System.Drawing.Size(534, 349)
        Me.tp1.TabIndex = 0
        Me.tp1.Text = "Pop-ups"
        '
        'btnAdd1
        '
        Me.btnAdd1.Location = New System.Drawing.Point(433, 13)
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.Size = New System.Drawing.Size(93, 23)
        Me.btnAdd1.TabIndex = 4
        Me.btnAdd1.Text = "Add"
        Me.btnAdd1.UseVisualStyleBackColor = True
        '
        'txtPopUp
        '
        Me.txtPopUp.Location = New System.Drawing.Point(9, 13)
        Me.txtPopUp.Name = "txtPopUp"
        Me.txtPopUp.Size = New System.Drawing.Size(418, 23)
        Me.txtPopUp.TabIndex = 3
        '
        'btnRemoveAll1
        '
        Me.btnRemoveAll1.Location = New System.Drawing.Point(433, 303)
        Me.btnRemoveAll1.Name = "btnRemoveAll1"
        Me.btnRemoveAll1.Size = New System.Drawing.Size(93, 23)
        Me.btnRemoveAll1.TabIndex = 2
        Me.btnRemoveAll1.Text = "Remove all"
        Me.btnRemoveAll1.UseVisualStyleBackColor = True
        '
        'btnRemove1
        '
        Me.btnRemove1.Location = New System.Drawing.Point(433, 274)
        Me.btnRemove1.Name = "btnRemove1"
        Me.btnRemove1.Size = New System.Drawing.Size(93, 23)
        Me.btnRemove1.TabIndex = 1
        Me.btnRemove1.Text = "Remove"
        Me.btnRemove1.UseVisualStyleBackColor = True
        '
        'lb1
        '
        Me.lb1.FormattingEnabled = True
        Me.lb1.ItemHeight = 15
        Me.lb1.Location = New System.Drawing.Point(9, 49)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(419, 289)
        Me.lb1.TabIndex = 0
        '
        'tp2
        '
        Me.tp2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tp2.Controls.Add(Me.btnAdd2)
        Me.tp2.Controls.Add(Me.txtBs)
        Me.tp2.Controls.Add(Me.btnRemoveAll2)
        Me.tp2.Controls.Add(Me.btnRemove2)
        Me.tp2.Controls.Add(Me.lb2)
        Me.tp2.Location = New System.Drawing.Point(4, 24)
        Me.tp2.Name = "tp2"
        Me.tp2.Padding = New System.Windows.Forms.Padding(3)
        Me.tp2.Size = New System.Drawing.Size(534, 349)
        Me.tp2.TabIndex = 1
        Me.tp2.Text = "Blocked Sites"
        '
        'btnAdd2
        '
        Me.btnAdd2.Location = New System.Drawing.Point(426, 10)
        Me.btnAdd2.Name = "btnAdd2"
        Me.btnAdd2.Size = New System.Drawing.Size(100, 23)
        Me.btnAdd2.TabIndex = 9
        Me.btnAdd2.Text = "Add"
        Me.btnAdd2.UseVisualStyleBackColor = True
        '
        'txtBs
        '
        Me.txtBs.Location = New System.Drawing.Point(7, 12)
        Me.txtBs.Name = "txtBs"
        Me.txtBs.Size = New System.Drawing.Size(413, 23)
        Me.txtBs.TabIndex = 8
        '
        'btnRemoveAll2
        '
        Me.btnRemoveAll2.Location = New System.Drawing.Point(426, 303)
        Me.btnRemoveAll2.Name = "btnRemoveAll2"
        Me.btnRemoveAll2.Size = New System.Drawing.Size(100, 23)
        Me.btnRemoveAll2.TabIndex = 7
        Me.btnRemoveAll2.Text = "Remove all"
        Me.btnRemoveAll2.UseVisualStyleBackColor = True
        '
        'btnRemove2
        '
        Me.btnRemove2.Location = New System.Drawing.Point(426, 274)
        Me.btnRemove2.Name = "btnRemove2"
        Me.btnRemove2.Size = New System.Drawing.Size(100, 23)
        Me.btnRemove2.TabIndex = 6
        Me.btnRemove2.Text = "Remove"
        Me.btnRemove2.UseVisualStyleBackColor = True
        '
        'lb2
        '
        Me.lb2.FormattingEnabled = True
        Me.lb2.ItemHeight = 15
        Me.lb2.Location = New System.Drawing.Point(8, 49)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(414, 289)
        Me.lb2.TabIndex = 5
        '
        'tp3
        '
        Me.tp3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tp3.Controls.Add(Me.btnAdd3)
        Me.tp3.Controls.Add(Me.txtPs)
        Me.tp3.Controls.Add(Me.btnRemoveAll3)
        Me.tp3.Controls.Add(Me.btnRemove3)
        Me.tp3.Controls.Add(Me.lb3)
        Me.tp3.Location = New System.Drawing.Point(4, 24)
        Me.tp3.Name = "tp3"
        Me.tp3.Size = New System.Drawing.Size(534, 349)
        Me.tp3.TabIndex = 2
        Me.tp3.Text = "Phising Sites"
        '
        'btnAdd3
        '
        Me.btnAdd3.Location = New System.Drawing.Point(430, 9)
        Me.btnAdd3.Name = "btnAdd3"
        Me.btnAdd3.Size = New System.Drawing.Size(98, 23)
        Me.btnAdd3.TabIndex = 9
        Me.btnAdd3.Text = "Add"
        Me.btnAdd3.UseVisualStyleBackColor = True
        '
        'txtPs
        '
        Me.txtPs.Location = New System.Drawing.Point(4, 10)
        Me.txtPs.Name = "txtPs"
        Me.txtPs.Size = New System.Drawing.Size(423, 23)
        Me.txtPs.TabIndex = 8
        '
        'btnRemoveAll3
        '
        Me.btnRemoveAll3.Location = New System.Drawing.Point(433, 311)
        Me.btnRemoveAll3.Name = "btnRemoveAll3"
        Me.btnRemoveAll3.Size = New System.Drawing.Size(98, 23)
        Me.btnRemoveAll3.TabIndex = 7
        Me.btnRemoveAll3.Text = "Remove all"
        Me.btnRemoveAll3.UseVisualStyleBackColor = True
        '
        'btnRemove3
        '
        Me.btnRemove3.Location = New System.Drawing.Point(433, 282)
        Me.btnRemove3.Name = "btnRemove3"
        Me.btnRemove3.Size = New System.Drawing.Size(98, 23)
        Me.btnRemove3.TabIndex = 6
        Me.btnRemove3.Text = "Remove"
        Me.btnRemove3.UseVisualStyleBackColor = True
        '
        'lb3
        '
        Me.lb3.FormattingEnabled = True
        Me.lb3.ItemHeight = 15
        Me.lb3.Location = New System.Drawing.Point(3, 45)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(424, 289)
        Me.lb3.TabIndex = 5
        '
        'tp4
        '
        Me.tp4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tp4.Controls.Add(Me.btnAdd4)
        Me.tp4.Controls.Add(Me.txtCert)
        Me.tp4.Controls.Add(Me.btnRemoveAll4)
        Me.tp4.Controls.Add(Me.btnRemove4)
        Me.tp4.Controls.Add(Me.lb4)
        Me.tp4.Location = New System.Drawing.Point(4, 24)
        Me.tp4.Name = "tp4"
        Me.tp4.Size = New System.Drawing.Size(534, 349)
        Me.tp4.TabIndex = 3
        Me.tp4.Text = "Certificates"
        '
        'btnAdd4
        '
        Me.btnAdd4.Location = New System.Drawing.Point(429, 5)
        Me.btnAdd4.Name = "btnAdd4"
        Me.btnAdd4.Size = New System.Drawing.Size(97, 23)
        Me.btnAdd4.TabIndex = 9
        Me.btnAdd4.Text = "Add"
        Me.btnAdd4.UseVisualStyleBackColor = True
        '
        'txtCert
        '
        Me.txtCert.Location = New System.Drawing.Point(9, 7)
        Me.txtCert.Name = "txtCert"
        Me.txtCert.Size = New System.Drawing.Size(405, 23)
        Me.txtCert.TabIndex = 8
        '
        'btnRemoveAll4
        '
        Me.btnRemoveAll4.Location = New System.Drawing.Point(429, 313)
        Me.btnRemoveAll4.Name = "btnRemoveAll4"
        Me.btnRemoveAll4.Size = New System.Drawing.Size(97, 23)
        Me.btnRemoveAll4.TabIndex = 7
        Me.btnRemoveAll4.Text = "Remove all"
        Me.btnRemoveAll4.UseVisualStyleBackColor = True
        '
        'btnRemove4
        '
        Me.btnRemove4.Location = New System.Drawing.Point(429, 284)
        Me.btnRemove4.Name = "btnRemove4"
        Me.btnRemove4.Size = New System.Drawing.Size(97, 23)
        Me.btnRemove4.TabIndex = 6
        Me.btnRemove4.Text = "Remove"
        Me.btnRemove4.UseVisualStyleBackColor = True
        '
        'lb4
        '
        Me.lb4.FormattingEnabled = True
        Me.lb4.ItemHeight = 15
        Me.lb4.Location = New System.Drawing.Point(9, 47)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(406, 289)
        Me.lb4.TabIndex = 5
        '
        'pnMajor
        '
        Me.pnMajor.AutoScroll = True
        Me.pnMajor.Controls.Add(Me.tcExceptions)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(542, 377)
        Me.pnMajor.TabIndex = 1
        '
        'frmSecurityCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 377)
        Me.Controls.Add(Me.pnMajor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecurityCenter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Security Center"
        Me.tcExceptions.ResumeLayout(False)
        Me.tp1.ResumeLayout(False)
        Me.tp1.PerformLayout()
        Me.tp2.ResumeLayout(False)
        Me.tp2.PerformLayout()
        Me.tp3.ResumeLayout(False)
        Me.tp3.PerformLayout()
        Me.tp4.ResumeLayout(False)
        Me.tp4.PerformLayout()
        Me.pnMajor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcExceptions As System.Windows.Forms.TabControl
    Friend WithEvents tp1 As System.Windows.Forms.TabPage
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents txtPopUp As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveAll1 As System.Windows.Forms.Button
    Friend WithEvents btnRemove1 As System.Windows.Forms.Button
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents tp2 As System.Windows.Forms.TabPage
    Friend WithEvents tp3 As System.Windows.Forms.TabPage
    Friend WithEvents tp4 As System.Windows.Forms.TabPage
    Friend WithEvents btnAdd2 As System.Windows.Forms.Button
    Friend WithEvents txtBs As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveAll2 As System.Windows.Forms.Button
    Friend WithEvents btnRemove2 As System.Windows.Forms.Button
    Friend WithEvents lb2 As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd3 As System.Windows.Forms.Button
    Friend WithEvents txtPs As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveAll3 As System.Windows.Forms.Button
    Friend WithEvents btnRemove3 As System.Windows.Forms.Button
    Friend WithEvents lb3 As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd4 As System.Windows.Forms.Button
    Friend WithEvents txtCert As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveAll4 As System.Windows.Forms.Button
    Friend WithEvents btnRemove4 As System.Windows.Forms.Button
    Friend WithEvents lb4 As System.Windows.Forms.ListBox
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
End Class
