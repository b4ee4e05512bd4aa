<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocExplorer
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
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.scDoc = New System.Windows.Forms.SplitContainer()
        Me.rtbSource = New System.Windows.Forms.RichTextBox()
        Me.pg = New System.Windows.Forms.PropertyGrid()
        Me.pnTop = New System.Windows.Forms.Panel()
        Me.btnDockParent = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.deWB = New DocExplorerBrowser()
        Me.pnMajor.SuspendLayout()
        CType(Me.scDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scDoc.Panel1.SuspendLayout()
        Me.scDoc.Panel2.SuspendLayout()
        Me.scDoc.SuspendLayout()
        Me.pnTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnMajor
        '
        Me.pnMajor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnMajor.Controls.Add(Me.scDoc)
        Me.pnMajor.Controls.Add(Me.pnTop)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(884, 561)
        Me.pnMajor.TabIndex = 0
        '
        'scDoc
        '
        Me.scDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scDoc.Location = New System.Drawing.Point(0, 28)
        Me.scDoc.Name = "scDoc"
        '
        'scDoc.Panel1
        '
        Me.scDoc.Panel1.Controls.Add(Me.rtbSource)
        '
        'scDoc.Panel2
        '
        Me.scDoc.Panel2.Controls.Add(Me.pg)
        Me.scDoc.Size = New System.Drawing.Size(884, 533)
        Me.scDoc.SplitterDistance = 520
        Me.scDoc.TabIndex = 1
        '
        'rtbSource
        '
        Me.rtbSource.BackColor = System.Drawing.Color.White
        Me.rtbSource.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbSource.DetectUrls = False
        Me.rtbSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbSource.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.rtbSource.HideSelection = False
        Me.rtbSource.Location = New System.Drawing.Point(0, 0)
        Me.rtbSource.Name = "rtbSource"
        Me.rtbSource.ReadOnly = True
        Me.rtbSource.Size = New System.Drawing.Size(520, 533)
        Me.rtbSource.TabIndex = 0
        Me.rtbSource.Text = ""
        Me.rtbSource.WordWrap = False
        '
        'pg
        '
        Me.pg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pg.HelpVisible = False
        Me.pg.Location = New System.Drawing.Point(0, 0)
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(360, 533)
        Me.pg.TabIndex = 0
        Me.pg.ToolbarVisible = False
        '
        'pnTop
        '
        Me.pnTop.Controls.Add(Me.btnDockParent)
        Me.pnTop.Controls.Add(Me.btnClose)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Padding = New System.Windows.Forms.Padding(2)
        Me.pnTop.Size = New System.Drawing.Size(884, 28)
        Me.pnTop.TabIndex = 0
        '
        'btnDockParent
        '
        Me.btnDockParent.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDockParent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDockParent.Location = New System.Drawing.Point(732, 2)
        Me.btnDockParent.Name = "btnDockParent"
        Me.btnDockParent.Size = New System.Drawing.Size(100, 24)
        Me.btnDockParent.TabIndex = 1
        Me.btnDockParent.Text = "Open in a window"
        Me.btnDockParent.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(832, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(50, 24)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'deWB
        '
        Me.deWB.Location = New System.Drawing.Point(0, 0)
        Me.deWB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.deWB.Name = "deWB"
        Me.deWB.Size = New System.Drawing.Size(20, 20)
        Me.deWB.TabIndex = 1
        Me.deWB.Visible = False
        '
        'frmDocExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.pnMajor)
        Me.Controls.Add(Me.deWB)
        Me.MinimizeBox = False
        Me.Name = "frmDocExplorer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inspect element"
        Me.pnMajor.ResumeLayout(False)
        Me.scDoc.Panel1.ResumeLayout(False)
        Me.scDoc.Panel2.ResumeLayout(False)
        CType(Me.scDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scDoc.ResumeLayout(False)
        Me.pnTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    Friend WithEvents scDoc As System.Windows.Forms.SplitContainer
    Friend WithEvents rtbSource As System.Windows.Forms.RichTextBox
    Friend WithEvents pg As System.Windows.Forms.PropertyGrid
    Friend WithEvents pnTop As System.Windows.Forms.Panel
    Friend WithEvents btnDockParent As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents deWB As DocExplorerBrowser
End Class
