<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNdownload
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNdownload))
        Me.cb1Abrir = New System.Windows.Forms.CheckBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.txtDefaultFolder = New System.Windows.Forms.TextBox()
        Me.txtDownloadName = New System.Windows.Forms.TextBox()
        Me.txtUrlToDownload = New System.Windows.Forms.TextBox()
        Me.lblUrl = New System.Windows.Forms.Label()
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnBrowseFolder = New System.Windows.Forms.Button()
        Me.tmSlowEffect = New System.Windows.Forms.Timer(Me.components)
        Me.pnB = New System.Windows.Forms.Panel()
        Me.pn1.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.SuspendLayout()
        '
        'cb1Abrir
        '
        Me.cb1Abrir.AutoSize = True
        Me.cb1Abrir.BackColor = System.Drawing.Color.Transparent
        Me.cb1Abrir.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cb1Abrir.ForeColor = System.Drawing.Color.Black
        Me.cb1Abrir.Location = New System.Drawing.Point(140, 173)
        Me.cb1Abrir.Name = "cb1Abrir"
        Me.cb1Abrir.Size = New System.Drawing.Size(176, 19)
        Me.cb1Abrir.TabIndex = 31
        Me.cb1Abrir.Text = "Open download once ended"
        Me.cb1Abrir.UseVisualStyleBackColor = False
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblHost.ForeColor = System.Drawing.Color.Black
        Me.lblHost.Location = New System.Drawing.Point(86, 46)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(32, 15)
        Me.lblHost.TabIndex = 37
        Me.lblHost.Text = "Host"
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDetails.ForeColor = System.Drawing.Color.DimGray
        Me.lblDetails.Location = New System.Drawing.Point(146, 147)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(12, 15)
        Me.lblDetails.TabIndex = 34
        Me.lblDetails.Text = "?"
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStart.FlatAppearance.BorderSize = 0
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStart.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStart.Location = New System.Drawing.Point(259, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(175, 38)
        Me.btnStart.TabIndex = 30
        Me.btnStart.Text = "Download"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'lblFile
        '
        Me.lblFile.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblFile.ForeColor = System.Drawing.Color.Gray
        Me.lblFile.Location = New System.Drawing.Point(26, 101)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFile.Size = New System.Drawing.Size(113, 13)
        Me.lblFile.TabIndex = 39
        Me.lblFile.Text = "File name"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFolder
        '
        Me.lblFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblFolder.ForeColor = System.Drawing.Color.Gray
        Me.lblFolder.Location = New System.Drawing.Point(37, 128)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFolder.Size = New System.Drawing.Size(102, 13)
        Me.lblFolder.TabIndex = 36
        Me.lblFolder.Text = "Folder"
        Me.lblFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDefaultFolder
        '
        Me.txtDefaultFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtDefaultFolder.Location = New System.Drawing.Point(145, 123)
        Me.txtDefaultFolder.Name = "txtDefaultFolder"
        Me.txtDefaultFolder.Size = New System.Drawing.Size(229, 23)
        Me.txtDefaultFolder.TabIndex = 35
        '
        'txtDownloadName
        '
        Me.txtDownloadName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtDownloadName.Location = New System.Drawing.Point(145, 96)
        Me.txtDownloadName.Name = "txtDownloadName"
        Me.txtDownloadName.Size = New System.Drawing.Size(277, 23)
        Me.txtDownloadName.TabIndex = 38
        '
        'txtUrlToDownload
        '
        Me.txtUrlToDownload.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtUrlToDownload.Location = New System.Drawing.Point(145, 70)
        Me.txtUrlToDownload.Name = "txtUrlToDownload"
        Me.txtUrlToDownload.ReadOnly = True
        Me.txtUrlToDownload.Size = New System.Drawing.Size(277, 23)
        Me.txtUrlToDownload.TabIndex = 33
        '
        'lblUrl
        '
        Me.lblUrl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblUrl.ForeColor = System.Drawing.Color.Gray
        Me.lblUrl.Location = New System.Drawing.Point(15, 74)
        Me.lblUrl.Name = "lblUrl"
        Me.lblUrl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUrl.Size = New System.Drawing.Size(124, 13)
        Me.lblUrl.TabIndex = 32
        Me.lblUrl.Text = "Source URL"
        '
        'pn1
        '
        Me.pn1.BackColor = System.Drawing.Color.Transparent
        Me.pn1.Controls.Add(Me.btnClose)
        Me.pn1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pn1.Location = New System.Drawing.Point(0, 0)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(434, 22)
        Me.pn1.TabIndex = 40
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(408, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 22)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "X"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.BackColor = System.Drawing.Color.White
        Me.lblMsg.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Black
        Me.lblMsg.Location = New System.Drawing.Point(105, 24)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(211, 17)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "Download file has been detected"
        '
        'btnBrowseFolder
        '
        Me.btnBrowseFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnBrowseFolder.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnBrowseFolder.Location = New System.Drawing.Point(381, 123)
        Me.btnBrowseFolder.Name = "btnBrowseFolder"
        Me.btnBrowseFolder.Size = New System.Drawing.Size(41, 23)
        Me.btnBrowseFolder.TabIndex = 41
        Me.btnBrowseFolder.Text = "...."
        Me.btnBrowseFolder.UseVisualStyleBackColor = False
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.btnStart)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 198)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(434, 38)
        Me.pnB.TabIndex = 42
        '
        'frmNdownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(434, 236)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnBrowseFolder)
        Me.Controls.Add(Me.pn1)
        Me.Controls.Add(Me.cb1Abrir)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.txtDefaultFolder)
        Me.Controls.Add(Me.txtDownloadName)
        Me.Controls.Add(Me.txtUrlToDownload)
        Me.Controls.Add(Me.lblUrl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNdownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Manager"
        Me.pn1.ResumeLayout(False)
        Me.pnB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb1Abrir As System.Windows.Forms.CheckBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents txtDefaultFolder As System.Windows.Forms.TextBox
    Friend WithEvents txtDownloadName As System.Windows.Forms.TextBox
    Friend WithEvents txtUrlToDownload As System.Windows.Forms.TextBox
    Friend WithEvents lblUrl As System.Windows.Forms.Label
    Friend WithEvents pn1 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents tmSlowEffect As System.Windows.Forms.Timer
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnB As System.Windows.Forms.Panel
End Class
