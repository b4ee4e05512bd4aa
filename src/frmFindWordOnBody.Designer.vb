<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindWordOnBody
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
        Me.txtSearchWord = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblSearchA = New System.Windows.Forms.Label()
        Me.lblFoundCount = New System.Windows.Forms.Label()
        Me.cb1 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtSearchWord
        '
        Me.txtSearchWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchWord.ForeColor = System.Drawing.Color.Black
        Me.txtSearchWord.Location = New System.Drawing.Point(11, 21)
        Me.txtSearchWord.Multiline = True
        Me.txtSearchWord.Name = "txtSearchWord"
        Me.txtSearchWord.Size = New System.Drawing.Size(286, 20)
        Me.txtSearchWord.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSearch.Location = New System.Drawing.Point(203, 76)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(94, 23)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblSearchA
        '
        Me.lblSearchA.AutoSize = True
        Me.lblSearchA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchA.Location = New System.Drawing.Point(9, 1)
        Me.lblSearchA.Name = "lblSearchA"
        Me.lblSearchA.Size = New System.Drawing.Size(89, 15)
        Me.lblSearchA.TabIndex = 2
        Me.lblSearchA.Text = "Search a word:"
        '
        'lblFoundCount
        '
        Me.lblFoundCount.AutoSize = True
        Me.lblFoundCount.Location = New System.Drawing.Point(12, 44)
        Me.lblFoundCount.Name = "lblFoundCount"
        Me.lblFoundCount.Size = New System.Drawing.Size(66, 13)
        Me.lblFoundCount.TabIndex = 3
        Me.lblFoundCount.Text = "Found word:"
        '
        'cb1
        '
        Me.cb1.AutoSize = True
        Me.cb1.Location = New System.Drawing.Point(11, 80)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(82, 17)
        Me.cb1.TabIndex = 4
        Me.cb1.Text = "Match case"
        Me.cb1.UseVisualStyleBackColor = True
        '
        'frmFindWordOnBody
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(309, 111)
        Me.Controls.Add(Me.cb1)
        Me.Controls.Add(Me.lblFoundCount)
        Me.Controls.Add(Me.lblSearchA)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearchWord)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFindWordOnBody"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search for words"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearchWord As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblSearchA As System.Windows.Forms.Label
    Friend WithEvents lblFoundCount As System.Windows.Forms.Label
    Friend WithEvents cb1 As System.Windows.Forms.CheckBox
End Class
