<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSourceUrl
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

    Friend WithEvents btnFoward As System.Windows.Forms.Button

    Friend WithEvents btnBack As System.Windows.Forms.Button

    Friend WithEvents btnHome As System.Windows.Forms.Button

    Friend WithEvents Label1 As System.Windows.Forms.Label


    Friend WithEvents GeckoWebBrowser1 As Gecko.GeckoWebBrowser
    Friend WithEvents GeckSource As Gecko.GeckoWebBrowser
    Friend WithEvents GeckoSource As Gecko.GeckoWebBrowser
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSourceUrl))
        Me.GeckoSource = New Gecko.GeckoWebBrowser()
        Me.SuspendLayout()
        '
        'GeckoSource
        '
        Me.GeckoSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeckoSource.Location = New System.Drawing.Point(0, 0)
        Me.GeckoSource.Name = "GeckoSource"
        Me.GeckoSource.Size = New System.Drawing.Size(597, 441)
        Me.GeckoSource.TabIndex = 2
        Me.GeckoSource.UseHttpActivityObserver = False
        '
        'frmSourceUrl
        '
        Me.ClientSize = New System.Drawing.Size(597, 441)
        Me.Controls.Add(Me.GeckoSource)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSourceUrl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class
