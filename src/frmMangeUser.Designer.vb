<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMangeUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMangeUser))
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.btnChangepw = New System.Windows.Forms.Button()
        Me.btnRemoveUser = New System.Windows.Forms.Button()
        Me.btnCloseWithoutChanges = New System.Windows.Forms.Button()
        Me.btnAddUser = New System.Windows.Forms.Button()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblPw = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.gb2 = New System.Windows.Forms.GroupBox()
        Me.lblRememberPw = New System.Windows.Forms.Label()
        Me.lblConfirpw = New System.Windows.Forms.Label()
        Me.txtConfirmPass = New System.Windows.Forms.TextBox()
        Me.ll1 = New System.Windows.Forms.LinkLabel()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.imglist = New System.Windows.Forms.ImageList(Me.components)
        Me.pnB = New System.Windows.Forms.Panel()
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gb1.SuspendLayout()
        Me.gb2.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.pnT.SuspendLayout()
        Me.SuspendLayout()
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.btnChangepw)
        Me.gb1.Controls.Add(Me.btnRemoveUser)
        Me.gb1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gb1.Location = New System.Drawing.Point(227, 256)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(212, 123)
        Me.gb1.TabIndex = 1
        Me.gb1.TabStop = False
        Me.gb1.Text = "Manage users"
        '
        'btnChangepw
        '
        Me.btnChangepw.BackColor = System.Drawing.Color.Transparent
        Me.btnChangepw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChangepw.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnChangepw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnChangepw.Location = New System.Drawing.Point(16, 68)
        Me.btnChangepw.Name = "btnChangepw"
        Me.btnChangepw.Size = New System.Drawing.Size(189, 28)
        Me.btnChangepw.TabIndex = 15
        Me.btnChangepw.Text = "Change password"
        Me.btnChangepw.UseVisualStyleBackColor = False
        '
        'btnRemoveUser
        '
        Me.btnRemoveUser.BackColor = System.Drawing.Color.Transparent
        Me.btnRemoveUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveUser.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnRemoveUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRemoveUser.Location = New System.Drawing.Point(16, 32)
        Me.btnRemoveUser.Name = "btnRemoveUser"
        Me.btnRemoveUser.Size = New System.Drawing.Size(189, 27)
        Me.btnRemoveUser.TabIndex = 14
        Me.btnRemoveUser.Text = "Delete user"
        Me.btnRemoveUser.UseVisualStyleBackColor = False
        '
        'btnCloseWithoutChanges
        '
        Me.btnCloseWithoutChanges.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseWithoutChanges.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCloseWithoutChanges.FlatAppearance.BorderSize = 0
        Me.btnCloseWithoutChanges.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseWithoutChanges.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseWithoutChanges.ForeColor = System.Drawing.Color.Firebrick
        Me.btnCloseWithoutChanges.Location = New System.Drawing.Point(275, 0)
        Me.btnCloseWithoutChanges.Name = "btnCloseWithoutChanges"
        Me.btnCloseWithoutChanges.Size = New System.Drawing.Size(176, 36)
        Me.btnCloseWithoutChanges.TabIndex = 16
        Me.btnCloseWithoutChanges.Text = "Cancel"
        Me.btnCloseWithoutChanges.UseVisualStyleBackColor = False
        '
        'btnAddUser
        '
        Me.btnAddUser.BackColor = System.Drawing.Color.Transparent
        Me.btnAddUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddUser.Font = New System.Drawing.Font("Meiryo", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddUser.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAddUser.Location = New System.Drawing.Point(288, 161)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Size = New System.Drawing.Size(116, 26)
        Me.btnAddUser.TabIndex = 12
        Me.btnAddUser.Text = "Add user"
        Me.btnAddUser.UseVisualStyleBackColor = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDescription.ForeColor = System.Drawing.Color.DimGray
        Me.lblDescription.Location = New System.Drawing.Point(12, 237)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(132, 15)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "Current registered users"
        '
        'lblPw
        '
        Me.lblPw.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblPw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblPw.Location = New System.Drawing.Point(78, 53)
        Me.lblPw.Name = "lblPw"
        Me.lblPw.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPw.Size = New System.Drawing.Size(95, 15)
        Me.lblPw.TabIndex = 11
        Me.lblPw.Text = ":*Password"
        '
        'lblUser
        '
        Me.lblUser.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblUser.Location = New System.Drawing.Point(78, 25)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUser.Size = New System.Drawing.Size(92, 15)
        Me.lblUser.TabIndex = 10
        Me.lblUser.Text = ":*User"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPassword.Location = New System.Drawing.Point(183, 46)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(172, 23)
        Me.txtPassword.TabIndex = 9
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtUser.Location = New System.Drawing.Point(183, 19)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(172, 23)
        Me.txtUser.TabIndex = 8
        '
        'gb2
        '
        Me.gb2.Controls.Add(Me.lblRememberPw)
        Me.gb2.Controls.Add(Me.lblConfirpw)
        Me.gb2.Controls.Add(Me.txtConfirmPass)
        Me.gb2.Controls.Add(Me.ll1)
        Me.gb2.Controls.Add(Me.lblComment)
        Me.gb2.Controls.Add(Me.txtComment)
        Me.gb2.Controls.Add(Me.btnAddUser)
        Me.gb2.Controls.Add(Me.lblPw)
        Me.gb2.Controls.Add(Me.txtUser)
        Me.gb2.Controls.Add(Me.lblUser)
        Me.gb2.Controls.Add(Me.txtPassword)
        Me.gb2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gb2.Location = New System.Drawing.Point(12, 29)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(427, 204)
        Me.gb2.TabIndex = 12
        Me.gb2.TabStop = False
        Me.gb2.Text = "Add new user"
        '
        'lblRememberPw
        '
        Me.lblRememberPw.AutoSize = True
        Me.lblRememberPw.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRememberPw.ForeColor = System.Drawing.Color.Black
        Me.lblRememberPw.Location = New System.Drawing.Point(183, 131)
        Me.lblRememberPw.Name = "lblRememberPw"
        Me.lblRememberPw.Size = New System.Drawing.Size(161, 12)
        Me.lblRememberPw.TabIndex = 21
        Me.lblRememberPw.Text = "*Something to remember the password"
        '
        'lblConfirpw
        '
        Me.lblConfirpw.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblConfirpw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblConfirpw.Location = New System.Drawing.Point(6, 83)
        Me.lblConfirpw.Name = "lblConfirpw"
        Me.lblConfirpw.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblConfirpw.Size = New System.Drawing.Size(167, 15)
        Me.lblConfirpw.TabIndex = 20
        Me.lblConfirpw.Text = "*:Confirm password"
        '
        'txtConfirmPass
        '
        Me.txtConfirmPass.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtConfirmPass.Location = New System.Drawing.Point(183, 76)
        Me.txtConfirmPass.Name = "txtConfirmPass"
        Me.txtConfirmPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPass.Size = New System.Drawing.Size(172, 23)
        Me.txtConfirmPass.TabIndex = 10
        '
        'll1
        '
        Me.ll1.AutoSize = True
        Me.ll1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ll1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll1.Location = New System.Drawing.Point(24, 161)
        Me.ll1.Name = "ll1"
        Me.ll1.Size = New System.Drawing.Size(40, 15)
        Me.ll1.TabIndex = 13
        Me.ll1.TabStop = True
        Me.ll1.Text = "Log in"
        '
        'lblComment
        '
        Me.lblComment.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblComment.Location = New System.Drawing.Point(54, 111)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblComment.Size = New System.Drawing.Size(115, 15)
        Me.lblComment.TabIndex = 17
        Me.lblComment.Text = ":Comment"
        '
        'txtComment
        '
        Me.txtComment.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtComment.Location = New System.Drawing.Point(182, 105)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(173, 23)
        Me.txtComment.TabIndex = 11
        '
        'lv1
        '
        Me.lv1.Location = New System.Drawing.Point(15, 255)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(206, 196)
        Me.lv1.TabIndex = 13
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'imglist
        '
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist.Images.SetKeyName(0, "1428212226_user_male3-128.png")
        Me.imglist.Images.SetKeyName(1, "1429326518_drupal-s.png")
        '
        'pnB
        '
        Me.pnB.BackColor = System.Drawing.Color.Transparent
        Me.pnB.Controls.Add(Me.btnCloseWithoutChanges)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 458)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(451, 36)
        Me.pnB.TabIndex = 17
        '
        'pnT
        '
        Me.pnT.BackColor = System.Drawing.Color.Transparent
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(451, 26)
        Me.pnT.TabIndex = 18
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(423, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(28, 26)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmMangeUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(451, 494)
        Me.Controls.Add(Me.pnT)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.gb2)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.gb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMangeUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage users"
        Me.gb1.ResumeLayout(False)
        Me.gb2.ResumeLayout(False)
        Me.gb2.PerformLayout()
        Me.pnB.ResumeLayout(False)
        Me.pnT.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemoveUser As System.Windows.Forms.Button
    Friend WithEvents btnAddUser As System.Windows.Forms.Button
    Friend WithEvents btnCloseWithoutChanges As System.Windows.Forms.Button
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblPw As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangepw As System.Windows.Forms.Button
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents imglist As System.Windows.Forms.ImageList
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents ll1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRememberPw As System.Windows.Forms.Label
    Friend WithEvents lblConfirpw As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPass As System.Windows.Forms.TextBox
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
