<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddFavorites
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddFavorites))
        Me.lblBookmarks = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.cboFolder = New System.Windows.Forms.ComboBox()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtWebSite = New System.Windows.Forms.TextBox()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblUrl = New System.Windows.Forms.Label()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.cbAddToGroup = New System.Windows.Forms.CheckBox()
        Me.llNewFolder = New System.Windows.Forms.LinkLabel()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.lblAdd = New System.Windows.Forms.Label()
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblCreateNew = New System.Windows.Forms.Label()
        Me.btnAddFolder = New System.Windows.Forms.Button()
        Me.lblFolderName = New System.Windows.Forms.Label()
        Me.txtFolderName = New System.Windows.Forms.TextBox()
        Me.pnB.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.pnT.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblBookmarks
        '
        Me.lblBookmarks.AutoSize = True
        Me.lblBookmarks.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookmarks.Location = New System.Drawing.Point(13, 27)
        Me.lblBookmarks.Name = "lblBookmarks"
        Me.lblBookmarks.Size = New System.Drawing.Size(150, 21)
        Me.lblBookmarks.TabIndex = 20
        Me.lblBookmarks.Text = "Add to Bookmarks"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.btnCancel.FlatAppearance.BorderSize = 2
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Firebrick
        Me.btnCancel.Location = New System.Drawing.Point(22, 146)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(35, 29)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "<<"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(169, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(163, 37)
        Me.btnAdd.TabIndex = 17
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'cboFolder
        '
        Me.cboFolder.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cboFolder.FormattingEnabled = True
        Me.cboFolder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboFolder.Location = New System.Drawing.Point(122, 122)
        Me.cboFolder.Name = "cboFolder"
        Me.cboFolder.Size = New System.Drawing.Size(193, 25)
        Me.cboFolder.TabIndex = 16
        '
        'lblSave
        '
        Me.lblSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSave.Location = New System.Drawing.Point(4, 126)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSave.Size = New System.Drawing.Size(112, 15)
        Me.lblSave.TabIndex = 15
        Me.lblSave.Text = ":Save in"
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(15, 99)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblName.Size = New System.Drawing.Size(101, 15)
        Me.lblName.TabIndex = 14
        Me.lblName.Text = ":Name"
        '
        'txtWebSite
        '
        Me.txtWebSite.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtWebSite.Location = New System.Drawing.Point(122, 94)
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(193, 25)
        Me.txtWebSite.TabIndex = 13
        '
        'txtURL
        '
        Me.txtURL.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtURL.Location = New System.Drawing.Point(122, 66)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(193, 25)
        Me.txtURL.TabIndex = 22
        '
        'lblUrl
        '
        Me.lblUrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUrl.Location = New System.Drawing.Point(17, 70)
        Me.lblUrl.Name = "lblUrl"
        Me.lblUrl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUrl.Size = New System.Drawing.Size(98, 15)
        Me.lblUrl.TabIndex = 23
        Me.lblUrl.Text = ":URL"
        '
        'pnB
        '
        Me.pnB.BackColor = System.Drawing.Color.Transparent
        Me.pnB.Controls.Add(Me.btnAdd)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 197)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(332, 37)
        Me.pnB.TabIndex = 24
        '
        'cbAddToGroup
        '
        Me.cbAddToGroup.AutoSize = True
        Me.cbAddToGroup.ForeColor = System.Drawing.Color.Silver
        Me.cbAddToGroup.Location = New System.Drawing.Point(122, 163)
        Me.cbAddToGroup.Name = "cbAddToGroup"
        Me.cbAddToGroup.Size = New System.Drawing.Size(157, 17)
        Me.cbAddToGroup.TabIndex = 25
        Me.cbAddToGroup.Text = "Add this page to My Groups"
        Me.cbAddToGroup.UseVisualStyleBackColor = True
        '
        'llNewFolder
        '
        Me.llNewFolder.AutoSize = True
        Me.llNewFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llNewFolder.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.llNewFolder.LinkColor = System.Drawing.Color.DodgerBlue
        Me.llNewFolder.Location = New System.Drawing.Point(12, 163)
        Me.llNewFolder.Name = "llNewFolder"
        Me.llNewFolder.Size = New System.Drawing.Size(70, 15)
        Me.llNewFolder.TabIndex = 26
        Me.llNewFolder.TabStop = True
        Me.llNewFolder.Text = "New Folder"
        '
        'sc1
        '
        Me.sc1.BackColor = System.Drawing.Color.Transparent
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.sc1.Location = New System.Drawing.Point(0, 0)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.sc1.Panel1.Controls.Add(Me.lblAdd)
        Me.sc1.Panel1.Controls.Add(Me.pnT)
        Me.sc1.Panel1.Controls.Add(Me.llNewFolder)
        Me.sc1.Panel1.Controls.Add(Me.cbAddToGroup)
        Me.sc1.Panel1.Controls.Add(Me.lblBookmarks)
        Me.sc1.Panel1.Controls.Add(Me.cboFolder)
        Me.sc1.Panel1.Controls.Add(Me.lblUrl)
        Me.sc1.Panel1.Controls.Add(Me.txtWebSite)
        Me.sc1.Panel1.Controls.Add(Me.txtURL)
        Me.sc1.Panel1.Controls.Add(Me.lblName)
        Me.sc1.Panel1.Controls.Add(Me.lblSave)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.btnCancel)
        Me.sc1.Panel2.Controls.Add(Me.lblCreateNew)
        Me.sc1.Panel2.Controls.Add(Me.btnAddFolder)
        Me.sc1.Panel2.Controls.Add(Me.lblFolderName)
        Me.sc1.Panel2.Controls.Add(Me.txtFolderName)
        Me.sc1.Size = New System.Drawing.Size(332, 197)
        Me.sc1.SplitterDistance = 198
        Me.sc1.TabIndex = 27
        '
        'lblAdd
        '
        Me.lblAdd.AutoSize = True
        Me.lblAdd.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblAdd.Location = New System.Drawing.Point(16, 50)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(127, 13)
        Me.lblAdd.TabIndex = 29
        Me.lblAdd.Text = "Add this page to favorites"
        '
        'pnT
        '
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(332, 24)
        Me.pnT.TabIndex = 28
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(306, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(26, 24)
        Me.btnClose.TabIndex = 27
        Me.btnClose.Text = "X"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblCreateNew
        '
        Me.lblCreateNew.AutoSize = True
        Me.lblCreateNew.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreateNew.Location = New System.Drawing.Point(18, 21)
        Me.lblCreateNew.Name = "lblCreateNew"
        Me.lblCreateNew.Size = New System.Drawing.Size(145, 20)
        Me.lblCreateNew.TabIndex = 27
        Me.lblCreateNew.Text = "Create a new folder"
        '
        'btnAddFolder
        '
        Me.btnAddFolder.BackColor = System.Drawing.Color.White
        Me.btnAddFolder.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAddFolder.FlatAppearance.BorderSize = 2
        Me.btnAddFolder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAddFolder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAddFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddFolder.Location = New System.Drawing.Point(190, 95)
        Me.btnAddFolder.Name = "btnAddFolder"
        Me.btnAddFolder.Size = New System.Drawing.Size(125, 28)
        Me.btnAddFolder.TabIndex = 26
        Me.btnAddFolder.Text = "Add"
        Me.btnAddFolder.UseVisualStyleBackColor = False
        '
        'lblFolderName
        '
        Me.lblFolderName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolderName.Location = New System.Drawing.Point(6, 58)
        Me.lblFolderName.Name = "lblFolderName"
        Me.lblFolderName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFolderName.Size = New System.Drawing.Size(99, 15)
        Me.lblFolderName.TabIndex = 25
        Me.lblFolderName.Text = ":Name"
        '
        'txtFolderName
        '
        Me.txtFolderName.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtFolderName.Location = New System.Drawing.Point(109, 54)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Size = New System.Drawing.Size(206, 25)
        Me.txtFolderName.TabIndex = 24
        '
        'frmAddFavorites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(332, 234)
        Me.Controls.Add(Me.sc1)
        Me.Controls.Add(Me.pnB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddFavorites"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Add to Bookmarks"
        Me.pnB.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel1.PerformLayout()
        Me.sc1.Panel2.ResumeLayout(False)
        Me.sc1.Panel2.PerformLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.pnT.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblBookmarks As System.Windows.Forms.Label
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnAdd As System.Windows.Forms.Button
    Private WithEvents cboFolder As System.Windows.Forms.ComboBox
    Private WithEvents lblSave As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents txtWebSite As System.Windows.Forms.TextBox
    Private WithEvents txtURL As System.Windows.Forms.TextBox
    Private WithEvents lblUrl As System.Windows.Forms.Label
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents cbAddToGroup As System.Windows.Forms.CheckBox
    Friend WithEvents llNewFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Private WithEvents lblCreateNew As System.Windows.Forms.Label
    Private WithEvents btnAddFolder As System.Windows.Forms.Button
    Private WithEvents lblFolderName As System.Windows.Forms.Label
    Private WithEvents txtFolderName As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Friend WithEvents lblAdd As System.Windows.Forms.Label
End Class
