<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDes = New System.Windows.Forms.Label()
        Me.cb1Proxy = New System.Windows.Forms.CheckBox()
        Me.gbServer = New System.Windows.Forms.GroupBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblIp = New System.Windows.Forms.Label()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.txtProxyServer = New System.Windows.Forms.TextBox()
        Me.cbLocalAddress = New System.Windows.Forms.CheckBox()
        Me.gbCredentials = New System.Windows.Forms.GroupBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblDomain = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtDomain = New System.Windows.Forms.TextBox()
        Me.pnMajor.SuspendLayout()
        Me.gbServer.SuspendLayout()
        Me.gbCredentials.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnMajor
        '
        Me.pnMajor.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnMajor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnMajor.Controls.Add(Me.btnClose)
        Me.pnMajor.Controls.Add(Me.lblDes)
        Me.pnMajor.Controls.Add(Me.cb1Proxy)
        Me.pnMajor.Controls.Add(Me.gbServer)
        Me.pnMajor.Controls.Add(Me.gbCredentials)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(419, 381)
        Me.pnMajor.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(257, 338)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(137, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Save"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDes
        '
        Me.lblDes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDes.AutoSize = True
        Me.lblDes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDes.Location = New System.Drawing.Point(21, 11)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.Size = New System.Drawing.Size(258, 17)
        Me.lblDes.TabIndex = 3
        Me.lblDes.Text = "Set a new connection through proxy server"
        '
        'cb1Proxy
        '
        Me.cb1Proxy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb1Proxy.AutoSize = True
        Me.cb1Proxy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cb1Proxy.Location = New System.Drawing.Point(45, 307)
        Me.cb1Proxy.Name = "cb1Proxy"
        Me.cb1Proxy.Size = New System.Drawing.Size(108, 19)
        Me.cb1Proxy.TabIndex = 2
        Me.cb1Proxy.Text = "Load IE settings"
        Me.cb1Proxy.UseVisualStyleBackColor = True
        '
        'gbServer
        '
        Me.gbServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbServer.Controls.Add(Me.lblPort)
        Me.gbServer.Controls.Add(Me.lblIp)
        Me.gbServer.Controls.Add(Me.txtProxyPort)
        Me.gbServer.Controls.Add(Me.txtProxyServer)
        Me.gbServer.Controls.Add(Me.cbLocalAddress)
        Me.gbServer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gbServer.Location = New System.Drawing.Point(24, 43)
        Me.gbServer.Name = "gbServer"
        Me.gbServer.Size = New System.Drawing.Size(370, 113)
        Me.gbServer.TabIndex = 0
        Me.gbServer.TabStop = False
        Me.gbServer.Text = "Proxy Server"
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.Location = New System.Drawing.Point(197, 39)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(32, 15)
        Me.lblPort.TabIndex = 10
        Me.lblPort.Text = "Port:"
        '
        'lblIp
        '
        Me.lblIp.AutoSize = True
        Me.lblIp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIp.Location = New System.Drawing.Point(28, 39)
        Me.lblIp.Name = "lblIp"
        Me.lblIp.Size = New System.Drawing.Size(20, 15)
        Me.lblIp.TabIndex = 9
        Me.lblIp.Text = "Ip:"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(243, 36)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(69, 23)
        Me.txtProxyPort.TabIndex = 5
        '
        'txtProxyServer
        '
        Me.txtProxyServer.Location = New System.Drawing.Point(56, 36)
        Me.txtProxyServer.Name = "txtProxyServer"
        Me.txtProxyServer.Size = New System.Drawing.Size(122, 23)
        Me.txtProxyServer.TabIndex = 4
        '
        'cbLocalAddress
        '
        Me.cbLocalAddress.AutoSize = True
        Me.cbLocalAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLocalAddress.Location = New System.Drawing.Point(42, 80)
        Me.cbLocalAddress.Name = "cbLocalAddress"
        Me.cbLocalAddress.Size = New System.Drawing.Size(190, 19)
        Me.cbLocalAddress.TabIndex = 3
        Me.cbLocalAddress.Text = "Use server for local addresses"
        Me.cbLocalAddress.UseVisualStyleBackColor = True
        '
        'gbCredentials
        '
        Me.gbCredentials.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbCredentials.Controls.Add(Me.lblPass)
        Me.gbCredentials.Controls.Add(Me.lblUser)
        Me.gbCredentials.Controls.Add(Me.lblDomain)
        Me.gbCredentials.Controls.Add(Me.txtPassword)
        Me.gbCredentials.Controls.Add(Me.txtUser)
        Me.gbCredentials.Controls.Add(Me.txtDomain)
        Me.gbCredentials.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.gbCredentials.Location = New System.Drawing.Point(24, 171)
        Me.gbCredentials.Name = "gbCredentials"
        Me.gbCredentials.Size = New System.Drawing.Size(370, 130)
        Me.gbCredentials.TabIndex = 1
        Me.gbCredentials.TabStop = False
        Me.gbCredentials.Text = "Proxy Credentials"
        '
        'lblPass
        '
        Me.lblPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPass.Location = New System.Drawing.Point(21, 88)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPass.Size = New System.Drawing.Size(119, 16)
        Me.lblPass.TabIndex = 10
        Me.lblPass.Text = ":Password"
        '
        'lblUser
        '
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(46, 63)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUser.Size = New System.Drawing.Size(95, 16)
        Me.lblUser.TabIndex = 9
        Me.lblUser.Text = ":User"
        '
        'lblDomain
        '
        Me.lblDomain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDomain.Location = New System.Drawing.Point(43, 35)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDomain.Size = New System.Drawing.Size(98, 16)
        Me.lblDomain.TabIndex = 8
        Me.lblDomain.Text = ":Domain"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(154, 83)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(158, 23)
        Me.txtPassword.TabIndex = 7
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(154, 58)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(158, 23)
        Me.txtUser.TabIndex = 6
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(154, 32)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(158, 23)
        Me.txtDomain.TabIndex = 5
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 381)
        Me.Controls.Add(Me.pnMajor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proxy"
        Me.pnMajor.ResumeLayout(False)
        Me.pnMajor.PerformLayout()
        Me.gbServer.ResumeLayout(False)
        Me.gbServer.PerformLayout()
        Me.gbCredentials.ResumeLayout(False)
        Me.gbCredentials.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblDes As System.Windows.Forms.Label
    Friend WithEvents cb1Proxy As System.Windows.Forms.CheckBox
    Friend WithEvents gbServer As System.Windows.Forms.GroupBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblIp As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyServer As System.Windows.Forms.TextBox
    Friend WithEvents cbLocalAddress As System.Windows.Forms.CheckBox
    Friend WithEvents gbCredentials As System.Windows.Forms.GroupBox
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblDomain As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtDomain As System.Windows.Forms.TextBox
End Class
