<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.wbPrintPreview = New PrintBrowser()
        Me.SuspendLayout()
        '
        'wbPrintPreview
        '
        Me.wbPrintPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbPrintPreview.Location = New System.Drawing.Point(0, 0)
        Me.wbPrintPreview.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbPrintPreview.Name = "wbPrintPreview"
        Me.wbPrintPreview.ScriptErrorsSuppressed = True
        Me.wbPrintPreview.Size = New System.Drawing.Size(172, 103)
        Me.wbPrintPreview.TabIndex = 0
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(172, 103)
        Me.Controls.Add(Me.wbPrintPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPrintPreview"
        Me.Text = "frmPrintPreview"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbPrintPreview As PrintBrowser
End Class
