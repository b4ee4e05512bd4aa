<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadContainer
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
    Friend WithEvents pnMajor As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadContainer))
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.pnLeft = New System.Windows.Forms.Panel()
        Me.pnTop = New System.Windows.Forms.Panel()
        Me.btnShowHistory = New System.Windows.Forms.Button()
        Me.btnClearList = New System.Windows.Forms.Button()
        Me.tmStatus = New System.Windows.Forms.Timer(Me.components)
        Me.pnMajor.SuspendLayout()
        Me.pnTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnMajor
        '
        Me.pnMajor.AutoScroll = True
        Me.pnMajor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnMajor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnMajor.Controls.Add(Me.pnLeft)
        Me.pnMajor.Controls.Add(Me.pnTop)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(808, 494)
        Me.pnMajor.TabIndex = 0
        '
        'pnLeft
        '
        Me.pnLeft.AutoScroll = True
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.Size = New System.Drawing.Size(808, 444)
        Me.pnLeft.TabIndex = 26
        '
        'pnTop
        '
        Me.pnTop.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Controls.Add(Me.btnShowHistory)
        Me.pnTop.Controls.Add(Me.btnClearList)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnTop.Location = New System.Drawing.Point(0, 444)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(808, 50)
        Me.pnTop.TabIndex = 0
        '
        'btnShowHistory
        '
        Me.btnShowHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowHistory.BackColor = System.Drawing.Color.White
        Me.btnShowHistory.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowHistory.FlatAppearance.BorderSize = 2
        Me.btnShowHistory.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnShowHistory.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnShowHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowHistory.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnShowHistory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShowHistory.Location = New System.Drawing.Point(648, 11)
        Me.btnShowHistory.Name = "btnShowHistory"
        Me.btnShowHistory.Size = New System.Drawing.Size(148, 28)
        Me.btnShowHistory.TabIndex = 25
        Me.btnShowHistory.Text = "Show History"
        Me.btnShowHistory.UseVisualStyleBackColor = False
        '
        'btnClearList
        '
        Me.btnClearList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearList.BackColor = System.Drawing.Color.White
        Me.btnClearList.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnClearList.FlatAppearance.BorderSize = 2
        Me.btnClearList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClearList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnClearList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnClearList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearList.Location = New System.Drawing.Point(484, 11)
        Me.btnClearList.Name = "btnClearList"
        Me.btnClearList.Size = New System.Drawing.Size(148, 28)
        Me.btnClearList.TabIndex = 24
        Me.btnClearList.Text = "Clear Complete"
        Me.btnClearList.UseVisualStyleBackColor = False
        '
        'tmStatus
        '
        '
        'frmDownloadContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(808, 494)
        Me.Controls.Add(Me.pnMajor)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDownloadContainer"
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Current Downloads"
        Me.pnMajor.ResumeLayout(False)
        Me.pnTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmStatus As System.Windows.Forms.Timer
    Friend WithEvents pnTop As System.Windows.Forms.Panel
    Friend WithEvents btnShowHistory As System.Windows.Forms.Button
    Friend WithEvents btnClearList As System.Windows.Forms.Button
    Friend WithEvents pnLeft As System.Windows.Forms.Panel
End Class
