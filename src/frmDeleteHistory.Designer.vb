<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteHistory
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeleteHistory))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cbHistory = New System.Windows.Forms.CheckBox()
        Me.cbTmp = New System.Windows.Forms.CheckBox()
        Me.cbPass = New System.Windows.Forms.CheckBox()
        Me.cbDownload = New System.Windows.Forms.CheckBox()
        Me.cbFormData = New System.Windows.Forms.CheckBox()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.cbCookies = New System.Windows.Forms.CheckBox()
        Me.cbFav = New System.Windows.Forms.CheckBox()
        Me.lbld = New System.Windows.Forms.Label()
        Me.cbDefault = New System.Windows.Forms.CheckBox()
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.tm = New System.Windows.Forms.Timer(Me.components)
        Me.pnT = New System.Windows.Forms.Panel()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.gb1.SuspendLayout()
        Me.pnT.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(399, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(28, 26)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "X"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(294, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(133, 36)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "Apply"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'cbHistory
        '
        Me.cbHistory.AutoSize = True
        Me.cbHistory.Checked = True
        Me.cbHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbHistory.Location = New System.Drawing.Point(29, 46)
        Me.cbHistory.Name = "cbHistory"
        Me.cbHistory.Size = New System.Drawing.Size(58, 17)
        Me.cbHistory.TabIndex = 8
        Me.cbHistory.Text = "History"
        Me.cbHistory.UseVisualStyleBackColor = True
        '
        'cbTmp
        '
        Me.cbTmp.AutoSize = True
        Me.cbTmp.Checked = True
        Me.cbTmp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTmp.Location = New System.Drawing.Point(29, 23)
        Me.cbTmp.Name = "cbTmp"
        Me.cbTmp.Size = New System.Drawing.Size(97, 17)
        Me.cbTmp.TabIndex = 7
        Me.cbTmp.Text = "Temporary files"
        Me.cbTmp.UseVisualStyleBackColor = True
        '
        'cbPass
        '
        Me.cbPass.AutoSize = True
        Me.cbPass.Checked = True
        Me.cbPass.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbPass.Location = New System.Drawing.Point(28, 92)
        Me.cbPass.Name = "cbPass"
        Me.cbPass.Size = New System.Drawing.Size(77, 17)
        Me.cbPass.TabIndex = 14
        Me.cbPass.Text = "Passwords"
        Me.cbPass.UseVisualStyleBackColor = True
        '
        'cbDownload
        '
        Me.cbDownload.AutoSize = True
        Me.cbDownload.Checked = True
        Me.cbDownload.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbDownload.Location = New System.Drawing.Point(29, 69)
        Me.cbDownload.Name = "cbDownload"
        Me.cbDownload.Size = New System.Drawing.Size(107, 17)
        Me.cbDownload.TabIndex = 16
        Me.cbDownload.Text = "Download history"
        Me.cbDownload.UseVisualStyleBackColor = True
        '
        'cbFormData
        '
        Me.cbFormData.AutoSize = True
        Me.cbFormData.Checked = True
        Me.cbFormData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbFormData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbFormData.Location = New System.Drawing.Point(28, 115)
        Me.cbFormData.Name = "cbFormData"
        Me.cbFormData.Size = New System.Drawing.Size(73, 17)
        Me.cbFormData.TabIndex = 18
        Me.cbFormData.Text = "Form data"
        Me.cbFormData.UseVisualStyleBackColor = True
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.cbCookies)
        Me.gb1.Controls.Add(Me.cbTmp)
        Me.gb1.Controls.Add(Me.cbHistory)
        Me.gb1.Controls.Add(Me.cbFormData)
        Me.gb1.Controls.Add(Me.cbDownload)
        Me.gb1.Controls.Add(Me.cbPass)
        Me.gb1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gb1.Location = New System.Drawing.Point(37, 41)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(332, 167)
        Me.gb1.TabIndex = 20
        Me.gb1.TabStop = False
        Me.gb1.Text = "Delete fully history"
        '
        'cbCookies
        '
        Me.cbCookies.AutoSize = True
        Me.cbCookies.Checked = True
        Me.cbCookies.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCookies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbCookies.Location = New System.Drawing.Point(28, 140)
        Me.cbCookies.Name = "cbCookies"
        Me.cbCookies.Size = New System.Drawing.Size(64, 17)
        Me.cbCookies.TabIndex = 19
        Me.cbCookies.Text = "Cookies"
        Me.cbCookies.UseVisualStyleBackColor = True
        '
        'cbFav
        '
        Me.cbFav.AutoSize = True
        Me.cbFav.Checked = True
        Me.cbFav.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbFav.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbFav.ForeColor = System.Drawing.Color.DimGray
        Me.cbFav.Location = New System.Drawing.Point(38, 241)
        Me.cbFav.Name = "cbFav"
        Me.cbFav.Size = New System.Drawing.Size(132, 19)
        Me.cbFav.TabIndex = 21
        Me.cbFav.Text = "Preserve Bookmarks"
        Me.cbFav.UseVisualStyleBackColor = True
        '
        'lbld
        '
        Me.lbld.AutoSize = True
        Me.lbld.Location = New System.Drawing.Point(13, 13)
        Me.lbld.Name = "lbld"
        Me.lbld.Size = New System.Drawing.Size(0, 13)
        Me.lbld.TabIndex = 22
        '
        'cbDefault
        '
        Me.cbDefault.AutoSize = True
        Me.cbDefault.Checked = True
        Me.cbDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDefault.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbDefault.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cbDefault.Location = New System.Drawing.Point(39, 218)
        Me.cbDefault.Name = "cbDefault"
        Me.cbDefault.Size = New System.Drawing.Size(109, 19)
        Me.cbDefault.TabIndex = 19
        Me.cbDefault.Text = "Default Settings"
        Me.cbDefault.UseVisualStyleBackColor = True
        '
        'bw
        '
        '
        'tm
        '
        '
        'pnT
        '
        Me.pnT.Controls.Add(Me.btnCancel)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(427, 26)
        Me.pnT.TabIndex = 20
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.btnDelete)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 270)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(427, 36)
        Me.pnB.TabIndex = 23
        '
        'frmDeleteHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(427, 306)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.pnT)
        Me.Controls.Add(Me.cbDefault)
        Me.Controls.Add(Me.lbld)
        Me.Controls.Add(Me.cbFav)
        Me.Controls.Add(Me.gb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeleteHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Delete history"
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        Me.pnT.ResumeLayout(False)
        Me.pnB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents cbHistory As System.Windows.Forms.CheckBox
    Public WithEvents cbTmp As System.Windows.Forms.CheckBox
    Public WithEvents cbPass As System.Windows.Forms.CheckBox
    Public WithEvents cbDownload As System.Windows.Forms.CheckBox
    Public WithEvents cbFormData As System.Windows.Forms.CheckBox
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbFav As System.Windows.Forms.CheckBox
    Friend WithEvents lbld As System.Windows.Forms.Label
    Public WithEvents cbDefault As System.Windows.Forms.CheckBox
    Public WithEvents cbCookies As System.Windows.Forms.CheckBox
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    Friend WithEvents tm As System.Windows.Forms.Timer
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents pnB As System.Windows.Forms.Panel
End Class
