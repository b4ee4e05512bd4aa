<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecureWeb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSecureWeb))
        Me.lbCookies = New System.Windows.Forms.LinkLabel()
        Me.gbCookieInfo = New System.Windows.Forms.GroupBox()
        Me.txtCookie = New System.Windows.Forms.TextBox()
        Me.gbLinks = New System.Windows.Forms.GroupBox()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.gbCookieInfo.SuspendLayout()
        Me.gbLinks.SuspendLayout()
        Me.pnMajor.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbCookies
        '
        Me.lbCookies.AutoSize = True
        Me.lbCookies.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbCookies.Location = New System.Drawing.Point(26, 327)
        Me.lbCookies.Name = "lbCookies"
        Me.lbCookies.Size = New System.Drawing.Size(113, 13)
        Me.lbCookies.TabIndex = 9
        Me.lbCookies.TabStop = True
        Me.lbCookies.Text = "Open cookies explorer"
        '
        'gbCookieInfo
        '
        Me.gbCookieInfo.Controls.Add(Me.txtCookie)
        Me.gbCookieInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbCookieInfo.ForeColor = System.Drawing.Color.Black
        Me.gbCookieInfo.Location = New System.Drawing.Point(0, 0)
        Me.gbCookieInfo.Name = "gbCookieInfo"
        Me.gbCookieInfo.Size = New System.Drawing.Size(619, 84)
        Me.gbCookieInfo.TabIndex = 8
        Me.gbCookieInfo.TabStop = False
        Me.gbCookieInfo.Text = "Cookie information"
        '
        'txtCookie
        '
        Me.txtCookie.BackColor = System.Drawing.Color.White
        Me.txtCookie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCookie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCookie.Enabled = False
        Me.txtCookie.Location = New System.Drawing.Point(3, 16)
        Me.txtCookie.Multiline = True
        Me.txtCookie.Name = "txtCookie"
        Me.txtCookie.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtCookie.Size = New System.Drawing.Size(613, 65)
        Me.txtCookie.TabIndex = 0
        '
        'gbLinks
        '
        Me.gbLinks.Controls.Add(Me.lb1)
        Me.gbLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbLinks.ForeColor = System.Drawing.Color.Black
        Me.gbLinks.Location = New System.Drawing.Point(0, 84)
        Me.gbLinks.Name = "gbLinks"
        Me.gbLinks.Size = New System.Drawing.Size(619, 273)
        Me.gbLinks.TabIndex = 7
        Me.gbLinks.TabStop = False
        Me.gbLinks.Text = "Links on this webpage"
        '
        'lb1
        '
        Me.lb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb1.FormattingEnabled = True
        Me.lb1.Location = New System.Drawing.Point(3, 16)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(613, 254)
        Me.lb1.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(506, 321)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 24)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnMajor
        '
        Me.pnMajor.Controls.Add(Me.gbLinks)
        Me.pnMajor.Controls.Add(Me.lbCookies)
        Me.pnMajor.Controls.Add(Me.gbCookieInfo)
        Me.pnMajor.Controls.Add(Me.btnClose)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(619, 357)
        Me.pnMajor.TabIndex = 10
        '
        'frmSecureWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(619, 357)
        Me.Controls.Add(Me.pnMajor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecureWeb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Web security information"
        Me.gbCookieInfo.ResumeLayout(False)
        Me.gbCookieInfo.PerformLayout()
        Me.gbLinks.ResumeLayout(False)
        Me.pnMajor.ResumeLayout(False)
        Me.pnMajor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbCookies As System.Windows.Forms.LinkLabel
    Friend WithEvents gbCookieInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtCookie As System.Windows.Forms.TextBox
    Friend WithEvents gbLinks As System.Windows.Forms.GroupBox
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
End Class
