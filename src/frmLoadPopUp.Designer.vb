<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadPopUp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoadPopUp))
        Me.btnShowInTab = New System.Windows.Forms.Button()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnT = New System.Windows.Forms.Panel()
        Me.cb1 = New System.Windows.Forms.CheckBox()
        Me.g1 = New Gecko.GeckoWebBrowser()
        Me.pnT.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnShowInTab
        '
        Me.btnShowInTab.BackColor = System.Drawing.Color.Transparent
        Me.btnShowInTab.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShowInTab.FlatAppearance.BorderSize = 0
        Me.btnShowInTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowInTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnShowInTab.Image = CType(resources.GetObject("btnShowInTab.Image"), System.Drawing.Image)
        Me.btnShowInTab.Location = New System.Drawing.Point(549, 0)
        Me.btnShowInTab.Name = "btnShowInTab"
        Me.btnShowInTab.Size = New System.Drawing.Size(30, 33)
        Me.btnShowInTab.TabIndex = 1
        Me.btnShowInTab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnShowInTab.UseVisualStyleBackColor = False
        '
        'pnT
        '
        Me.pnT.Controls.Add(Me.cb1)
        Me.pnT.Controls.Add(Me.btnShowInTab)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(579, 33)
        Me.pnT.TabIndex = 2
        '
        'cb1
        '
        Me.cb1.AutoSize = True
        Me.cb1.Location = New System.Drawing.Point(13, 8)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(115, 17)
        Me.cb1.TabIndex = 2
        Me.cb1.Text = "Always open in tab"
        Me.cb1.UseVisualStyleBackColor = True
        '
        'g1
        '
        Me.g1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g1.Location = New System.Drawing.Point(0, 33)
        Me.g1.Name = "g1"
        Me.g1.NoDefaultContextMenu = True
        Me.g1.Size = New System.Drawing.Size(579, 402)
        Me.g1.TabIndex = 3
        Me.g1.UseHttpActivityObserver = False
        '
        'frmLoadPopUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(579, 435)
        Me.Controls.Add(Me.g1)
        Me.Controls.Add(Me.pnT)
        Me.Name = "frmLoadPopUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLoadPopUp"
        Me.pnT.ResumeLayout(False)
        Me.pnT.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnShowInTab As System.Windows.Forms.Button
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents g1 As Gecko.GeckoWebBrowser
    Friend WithEvents cb1 As System.Windows.Forms.CheckBox
End Class
