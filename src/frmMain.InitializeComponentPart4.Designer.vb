#Region "Imports"

Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports Gecko
Imports System.ComponentModel
Imports System.Media
Imports System.Media.SystemSounds
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Cursor
Imports System.Environment

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlBarUp.Controls.Add(Me.btnUndo)
        Me.pnlBarUp.Controls.Add(Me.btnCloseE)
        Me.pnlBarUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBarUp.Location = New System.Drawing.Point(0, 0)
        Me.pnlBarUp.Name = "pnlBarUp"
        Me.pnlBarUp.Size = New System.Drawing.Size(549, 24)
        Me.pnlBarUp.TabIndex = 35
        '
        'btnRedo
        '
        Me.btnRedo.BackColor = System.Drawing.Color.Transparent
        Me.btnRedo.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRedo.FlatAppearance.BorderSize = 0
        Me.btnRedo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRedo.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnRedo.ForeColor = System.Drawing.Color.DimGray
        Me.btnRedo.ImageIndex = HTTOPRIGHT
        Me.btnRedo.ImageList = Me.ImgEditor
        Me.btnRedo.Location = New System.Drawing.Point(61, 0)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(30, 24)
        Me.btnRedo.TabIndex = 2
        Me.btnRedo.UseVisualStyleBackColor = False
        '
        'btnUndo
        '
        Me.btnUndo.BackColor = System.Drawing.Color.Transparent
        Me.btnUndo.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnUndo.FlatAppearance.BorderSize = 0
        Me.btnUndo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUndo.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnUndo.ForeColor = System.Drawing.Color.DimGray
        Me.btnUndo.ImageIndex = HTBOTTOM
        Me.btnUndo.ImageList = Me.ImgEditor
        Me.btnUndo.Location = New System.Drawing.Point(29, 0)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(32, 24)
        Me.btnUndo.TabIndex = 1
        Me.btnUndo.UseVisualStyleBackColor = False
        '
        'btnCloseE
        '
        Me.btnCloseE.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseE.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCloseE.FlatAppearance.BorderSize = 0
        Me.btnCloseE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseE.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnCloseE.ForeColor = System.Drawing.Color.White
        Me.btnCloseE.ImageIndex = 3
        Me.btnCloseE.ImageList = Me.ImgEditor
        Me.btnCloseE.Location = New System.Drawing.Point(0, 0)
        Me.btnCloseE.Name = "btnCloseE"
        Me.btnCloseE.Size = New System.Drawing.Size(29, 24)
        Me.btnCloseE.TabIndex = 0
        Me.btnCloseE.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.ForeColor = System.Drawing.Color.DimGray
        Me.btnSave.ImageIndex = 26
        Me.btnSave.ImageList = Me.ImgEditor
        Me.btnSave.Location = New System.Drawing.Point(3497, 76)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(25, 21)
        Me.btnSave.TabIndex = 34
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnSaveDoc
        '
        Me.btnSaveDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveDoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveDoc.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveDoc.FlatAppearance.BorderSize = 0
        Me.btnSaveDoc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gainsboro
        Me.btnSaveDoc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnSaveDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveDoc.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnSaveDoc.ForeColor = System.Drawing.Color.DimGray
        Me.btnSaveDoc.Location = New System.Drawing.Point(4543, 55)
        Me.btnSaveDoc.Name = "btnSaveDoc"
        Me.btnSaveDoc.Size = New System.Drawing.Size(34, 31)
        Me.btnSaveDoc.TabIndex = 32
        Me.btnSaveDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveDoc.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.DimGray
        Me.btnClose.Location = New System.Drawing.Point(4547, HTTOP)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 28)
        Me.btnClose.TabIndex = 31
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnBackColorWord
        '
        Me.btnBackColorWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBackColorWord.BackColor = System.Drawing.Color.Transparent
        Me.btnBackColorWord.FlatAppearance.BorderSize = 0
        Me.btnBackColorWord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackColorWord.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnBackColorWord.ForeColor = System.Drawing.Color.DimGray
        Me.btnBackColorWord.ImageIndex = HTTOPLEFT
        Me.btnBackColorWord.ImageList = Me.ImgEditor
        Me.btnBackColorWord.Location = New System.Drawing.Point(186, 77)
        Me.btnBackColorWord.Name = "btnBackColorWord"
        Me.btnBackColorWord.Size = New System.Drawing.Size(29, 24)
        Me.btnBackColorWord.TabIndex = 30
        Me.btnBackColorWord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBackColorWord.UseVisualStyleBackColor = False
        '
        'bntScreenShot
        '
        Me.bntScreenShot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bntScreenShot.BackColor = System.Drawing.Color.Transparent
        Me.bntScreenShot.FlatAppearance.BorderSize = 0
        Me.bntScreenShot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bntScreenShot.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.bntScreenShot.ForeColor = System.Drawing.Color.DimGray
        Me.bntScreenShot.ImageKey = "1408616670_screenshot.png"
        Me.bntScreenShot.ImageList = Me.ImgEditor
        Me.bntScreenShot.Location = New System.Drawing.Point(227, 76)
        Me.bntScreenShot.Name = "bntScreenShot"
        Me.bntScreenShot.Size = New System.Drawing.Size(29, 26)
        Me.bntScreenShot.TabIndex = 28
        Me.bntScreenShot.UseVisualStyleBackColor = False
        '
        'nud1
        '
        Me.nud1.Location = New System.Drawing.Point(432, 33)
        Me.nud1.Name = "nud1"
        Me.nud1.Size = New System.Drawing.Size(50, 20)
        Me.nud1.TabIndex = 24
        '
        'PictureBoxColorSelected
        '
        Me.PictureBoxColorSelected.BackColor = System.Drawing.Color.Black
        Me.PictureBoxColorSelected.Location = New System.Drawing.Point(488, 50)
        Me.PictureBoxColorSelected.Name = "PictureBoxColorSelected"
        Me.PictureBoxColorSelected.Size = New System.Drawing.Size(61, HTLEFT)
        Me.PictureBoxColorSelected.TabIndex = 6
        Me.PictureBoxColorSelected.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.cboFont)
        Me.Panel3.Location = New System.Drawing.Point(279, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(145, 32)
        Me.Panel3.TabIndex = HTTOPRIGHT
        '
        'cboFont
        '
        Me.cboFont.BackColor = System.Drawing.Color.White
        Me.cboFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFont.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.cboFont.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.cboFont.FormattingEnabled = True
        Me.cboFont.Location = New System.Drawing.Point(3, 4)
        Me.cboFont.MinimumSize = New System.Drawing.Size(139, 0)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(139, 24)
        Me.cboFont.TabIndex = HTTOPLEFT
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnPrint.ForeColor = System.Drawing.Color.DimGray
        Me.btnPrint.ImageKey = "1408594041__catalogue.png"
        Me.btnPrint.ImageList = Me.ImgEditor
        Me.btnPrint.Location = New System.Drawing.Point(328, 75)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(30, 25)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnInsertImage
        '
        Me.btnInsertImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInsertImage.BackColor = System.Drawing.Color.Transparent
        Me.btnInsertImage.FlatAppearance.BorderSize = 0
        Me.btnInsertImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsertImage.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnInsertImage.ForeColor = System.Drawing.Color.DimGray
        Me.btnInsertImage.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInsertImage.ImageIndex = HTLEFT
        Me.btnInsertImage.ImageList = Me.ImgEditor
        Me.btnInsertImage.Location = New System.Drawing.Point(141, 76)
        Me.btnInsertImage.Name = "btnInsertImage"
        Me.btnInsertImage.Size = New System.Drawing.Size(32, 24)
        Me.btnInsertImage.TabIndex = HTBORDER
        Me.btnInsertImage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnInsertImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInsertImage.UseVisualStyleBackColor = False
        '
        'btnStrikeout
        '
        Me.btnStrikeout.BackColor = System.Drawing.Color.Transparent
        Me.btnStrikeout.FlatAppearance.BorderSize = 0
        Me.btnStrikeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStrikeout.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Strikeout)
        Me.btnStrikeout.ForeColor = System.Drawing.Color.DimGray
        Me.btnStrikeout.Location = New System.Drawing.Point(104, 31)
        Me.btnStrikeout.Name = "btnStrikeout"
        Me.btnStrikeout.Size = New System.Drawing.Size(30, 32)
        Me.btnStrikeout.TabIndex = 9
        Me.btnStrikeout.Text = "abc"
        Me.btnStrikeout.UseVisualStyleBackColor = False
        '
        'btnUnderlined
        '
        Me.btnUnderlined.BackColor = System.Drawing.Color.Transparent
        Me.btnUnderlined.FlatAppearance.BorderSize = 0
        Me.btnUnderlined.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnderlined.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Underline)
        Me.btnUnderlined.ForeColor = System.Drawing.Color.DimGray
        Me.btnUnderlined.Location = New System.Drawing.Point(70, 31)
        Me.btnUnderlined.Name = "btnUnderlined"
        Me.btnUnderlined.Size = New System.Drawing.Size(30, 31)
        Me.btnUnderlined.TabIndex = 8
        Me.btnUnderlined.Text = "U"
        Me.btnUnderlined.UseVisualStyleBackColor = False
        '
        'btnItalic
        '
        Me.btnItalic.BackColor = System.Drawing.Color.Transparent
        Me.btnItalic.FlatAppearance.BorderSize = 0
        Me.btnItalic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItalic.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Italic)
        Me.btnItalic.ForeColor = System.Drawing.Color.DimGray
        Me.btnItalic.Location = New System.Drawing.Point(38, 31)
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Size = New System.Drawing.Size(30, 32)
        Me.btnItalic.TabIndex = 7
        Me.btnItalic.Text = "I"
        Me.btnItalic.UseVisualStyleBackColor = False
        '
        'btnBlod
        '
        Me.btnBlod.BackColor = System.Drawing.Color.Transparent
        Me.btnBlod.FlatAppearance.BorderSize = 0
        Me.btnBlod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBlod.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.btnBlod.ForeColor = System.Drawing.Color.DimGray
        Me.btnBlod.Location = New System.Drawing.Point(7, 31)
        Me.btnBlod.Name = "btnBlod"
        Me.btnBlod.Size = New System.Drawing.Size(28, 32)
        Me.btnBlod.TabIndex = 6
        Me.btnBlod.Text = "B"
        Me.btnBlod.UseVisualStyleBackColor = False
        '
        'btnColor
        '
        Me.btnColor.BackColor = System.Drawing.Color.Transparent
        Me.btnColor.FlatAppearance.BorderSize = 0
        Me.btnColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColor.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnColor.ForeColor = System.Drawing.Color.DimGray
        Me.btnColor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnColor.ImageIndex = 21
        Me.btnColor.ImageList = Me.ImgEditor
        Me.btnColor.Location = New System.Drawing.Point(488, 29)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(61, 22)
        Me.btnColor.TabIndex = 5
        Me.btnColor.Text = "Color"
        Me.btnColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnColor.UseVisualStyleBackColor = False
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.btnCopy.FlatAppearance.BorderSize = 0
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnCopy.ForeColor = System.Drawing.Color.DimGray
        Me.btnCopy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopy.ImageIndex = 2
        Me.btnCopy.ImageList = Me.ImgEditor
        Me.btnCopy.Location = New System.Drawing.Point(92, 76)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(35, 24)
        Me.btnCopy.TabIndex = 4
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnCut
        '
        Me.btnCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCut.BackColor = System.Drawing.Color.Transparent
        Me.btnCut.FlatAppearance.BorderSize = 0
        Me.btnCut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCut.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnCut.ForeColor = System.Drawing.Color.Black
        Me.btnCut.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCut.ImageKey = "1408591721_Cut.png"
        Me.btnCut.ImageList = Me.ImgEditor
        Me.btnCut.Location = New System.Drawing.Point(5, 76)
        Me.btnCut.Name = "btnCut"
        Me.btnCut.Size = New System.Drawing.Size(31, 26)
        Me.btnCut.TabIndex = 3
        Me.btnCut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCut.UseVisualStyleBackColor = False
        '
        'btnPaste
        '
        Me.btnPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnPaste.FlatAppearance.BorderSize = 0
        Me.btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPaste.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.btnPaste.ForeColor = System.Drawing.Color.DimGray
        Me.btnPaste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPaste.ImageIndex = 6
        Me.btnPaste.ImageList = Me.ImgEditor
        Me.btnPaste.Location = New System.Drawing.Point(46, 76)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(37, 24)
        Me.btnPaste.TabIndex = 2
        Me.btnPaste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPaste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPaste.UseVisualStyleBackColor = False
        '
        'pd1
        '
        Me.pd1.DocumentName = "MyBug"
        '
        'cd1
        '
        Me.cd1.FullOpen = True
        '
        'tsAlert
        '
        Me.tsAlert.AllowMerge = False
        Me.tsAlert.BackColor = System.Drawing.SystemColors.Info
        Me.tsAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsAlert.CanOverflow = False
        Me.tsAlert.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsAlert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnClose, Me.tsL1, Me.tsLTitle})
        Me.tsAlert.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsAlert.Location = New System.Drawing.Point(3, 3)
        Me.tsAlert.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.tsAlert.Name = "tsAlert"
        Me.tsAlert.Padding = New System.Windows.Forms.Padding(0)
        Me.tsAlert.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsAlert.Size = New System.Drawing.Size(1142, 25)
        Me.tsAlert.TabIndex = 39
        Me.tsAlert.Visible = False
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnClose.Image = My.Resources.closeFav
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(23, 22)
        '
        'tsL1
        '
        Me.tsL1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsL1.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsL1.ForeColor = System.Drawing.Color.Brown
        Me.tsL1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsL1.Name = "tsL1"
        Me.tsL1.Size = New System.Drawing.Size(221, 22)
        Me.tsL1.Text = "Go to youtube.com and select a video"
        Me.tsL1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsLTitle
        '
        Me.tsLTitle.Image = My.Resources.youtubeIcon
        Me.tsLTitle.Name = "tsLTitle"
        Me.tsLTitle.Size = New System.Drawing.Size(207, 22)
        Me.tsLTitle.Text = "Download video or convert to MP3"
        '
        'menuLinksCenter
        '
        Me.menuLinksCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOpen, Me.tsmOpenNew, Me.tsmOpenWindow, Me.ToolStripSeparator15, Me.tsmAddGroup, Me.tsmAddBook, Me.ToolStripSeparator16, Me.tsmSaveAs, Me.tsmProperties})
        Me.menuLinksCenter.Name = "contextMenuStrip1"
        Me.menuLinksCenter.Size = New System.Drawing.Size(180, 170)
        '
        'tsmOpen
        '
        Me.tsmOpen.Name = "tsmOpen"
        Me.tsmOpen.Size = New System.Drawing.Size(179, 22)
        Me.tsmOpen.Text = "Open"
        '
        'tsmOpenNew
        '
        Me.tsmOpenNew.Name = "tsmOpenNew"
        Me.tsmOpenNew.ShowShortcutKeys = False
        Me.tsmOpenNew.Size = New System.Drawing.Size(179, 22)
        Me.tsmOpenNew.Text = "Open in new tab"
        '
        'tsmOpenWindow
        '
        Me.tsmOpenWindow.Name = "tsmOpenWindow"
        Me.tsmOpenWindow.ShowShortcutKeys = False
        Me.tsmOpenWindow.Size = New System.Drawing.Size(179, 22)
        Me.tsmOpenWindow.Text = "Open in new window"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(176, 6)
        '
        'tsmAddGroup
        '
        Me.tsmAddGroup.Name = "tsmAddGroup"
        Me.tsmAddGroup.Size = New System.Drawing.Size(179, 22)
        Me.tsmAddGroup.Text = "Add to My Groups"
        '
        'tsmAddBook
        '
        Me.tsmAddBook.Name = "tsmAddBook"
        Me.tsmAddBook.Size = New System.Drawing.Size(179, 22)
        Me.tsmAddBook.Text = "Add to Bookmarks"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(176, 6)
        '
        'tsmSaveAs
        '
        Me.tsmSaveAs.Name = "tsmSaveAs"
        Me.tsmSaveAs.Size = New System.Drawing.Size(179, 22)
        Me.tsmSaveAs.Text = "Save link as..."
        '
        'tsmProperties
        '
        Me.tsmProperties.Name = "tsmProperties"
        Me.tsmProperties.Size = New System.Drawing.Size(179, 22)
        Me.tsmProperties.Text = "Properties"
        '
        'tmOpenFav
        '
        Me.tmOpenFav.Interval = 500
        '
        'tmLoadingSession
        '
        Me.tmLoadingSession.Interval = 100
        '
        'pbCenter
        '
        Me.pbCenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbCenter.Name = "pbCenter"
        Me.pbCenter.Size = New System.Drawing.Size(1142, 3)
        Me.pbCenter.Visible = False
        '
        'pnTopBar
        '
        Me.pnTopBar.BackColor = System.Drawing.Color.White
        Me.pnTopBar.Controls.Add(Me.btnTUser)
        Me.pnTopBar.Controls.Add(Me.btnMinimizeT)
        Me.pnTopBar.Controls.Add(Me.btnTmaxi)
        Me.pnTopBar.Controls.Add(Me.btnTclose)
        Me.pnTopBar.Controls.Add(Me.tsNavigatorMenu)
        Me.pnTopBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopBar.Location = New System.Drawing.Point(3, 3)
        Me.pnTopBar.Name = "pnTopBar"
        Me.pnTopBar.Size = New System.Drawing.Size(1142, HTTOPRIGHT)
        Me.pnTopBar.TabIndex = 42
        '
        'btnTUser
        '
        Me.btnTUser.BackColor = System.Drawing.Color.White
        Me.btnTUser.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTUser.FlatAppearance.BorderSize = 0
        Me.btnTUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTUser.Image = My.Resources.userLogIn
        Me.btnTUser.Location = New System.Drawing.Point(986, 0)
        Me.btnTUser.Name = "btnTUser"
        Me.btnTUser.Size = New System.Drawing.Size(41, HTTOPRIGHT)
        Me.btnTUser.TabIndex = HTBORDER
        Me.btnTUser.UseVisualStyleBackColor = False
        '
        'btnMinimizeT
        '
        Me.btnMinimizeT.BackColor = System.Drawing.Color.White
        Me.btnMinimizeT.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMinimizeT.FlatAppearance.BorderSize = 0
        Me.btnMinimizeT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimizeT.Image = CType(resources.GetObject("btnMinimizeT.Image"), System.Drawing.Image)
        Me.btnMinimizeT.Location = New System.Drawing.Point(1027, 0)
        Me.btnMinimizeT.Name = "btnMinimizeT"
        Me.btnMinimizeT.Size = New System.Drawing.Size(35, HTTOPRIGHT)
        Me.btnMinimizeT.TabIndex = HTBOTTOMRIGHT
        Me.btnMinimizeT.UseVisualStyleBackColor = False
        '
        'btnTmaxi
        '
        Me.btnTmaxi.BackColor = System.Drawing.Color.White
        Me.btnTmaxi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTmaxi.FlatAppearance.BorderSize = 0
        Me.btnTmaxi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTmaxi.Image = CType(resources.GetObject("btnTmaxi.Image"), System.Drawing.Image)
        Me.btnTmaxi.Location = New System.Drawing.Point(1062, 0)
        Me.btnTmaxi.Name = "btnTmaxi"
        Me.btnTmaxi.Size = New System.Drawing.Size(35, HTTOPRIGHT)
        Me.btnTmaxi.TabIndex = 16
        Me.btnTmaxi.UseVisualStyleBackColor = False
        '
        'btnTclose
        '
        Me.btnTclose.BackColor = System.Drawing.Color.White
        Me.btnTclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTclose.FlatAppearance.BorderSize = 0
        Me.btnTclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTclose.Image = CType(resources.GetObject("btnTclose.Image"), System.Drawing.Image)
        Me.btnTclose.Location = New System.Drawing.Point(1097, 0)
        Me.btnTclose.Name = "btnTclose"
        Me.btnTclose.Size = New System.Drawing.Size(45, HTTOPRIGHT)
        Me.btnTclose.TabIndex = HTBOTTOM
        Me.btnTclose.UseVisualStyleBackColor = False
        '
        'pnMajor1
        '
        Me.pnMajor1.BackColor = System.Drawing.Color.White
        Me.pnMajor1.Controls.Add(Me.scBellanexBrowser)
        Me.pnMajor1.Controls.Add(Me.pbCenter)
        Me.pnMajor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor1.Location = New System.Drawing.Point(3, 42)
        Me.pnMajor1.Name = "pnMajor1"
        Me.pnMajor1.Size = New System.Drawing.Size(1142, 566)
        Me.pnMajor1.TabIndex = 43
        '
        'tsPopUp
        '
        Me.tsPopUp.AllowMerge = False
        Me.tsPopUp.BackColor = System.Drawing.SystemColors.Info
        Me.tsPopUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsPopUp.CanOverflow = False
        Me.tsPopUp.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tsPopUp.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnClosePopup, Me.tslbl1, Me.tsBtnAddException})
        Me.tsPopUp.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsPopUp.Location = New System.Drawing.Point(3, 42)
        Me.tsPopUp.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.tsPopUp.Name = "tsPopUp"
        Me.tsPopUp.Padding = New System.Windows.Forms.Padding(0)
        Me.tsPopUp.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsPopUp.Size = New System.Drawing.Size(1142, 25)
        Me.tsPopUp.TabIndex = 48
        Me.tsPopUp.Visible = False
        '
        'tsBtnClosePopup
        '
        Me.tsBtnClosePopup.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnClosePopup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnClosePopup.Image = My.Resources.closeFav
        Me.tsBtnClosePopup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnClosePopup.Name = "tsBtnClosePopup"
        Me.tsBtnClosePopup.Size = New System.Drawing.Size(23, 22)
        '
        'tslbl1
        '
        Me.tslbl1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllowOnceToolStripMenuItem, Me.AllowPermanentilyToolStripMenuItem})
        Me.tslbl1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslbl1.Image = CType(resources.GetObject("tslbl1.Image"), System.Drawing.Image)
        Me.tslbl1.Name = "tslbl1"
        Me.tslbl1.Size = New System.Drawing.Size(158, 22)
        Me.tslbl1.Text = "A pop-up was blocked"
        Me.tslbl1.ToolTipText = "A pop-up was blocked"
        '
        'AllowOnceToolStripMenuItem
        '
        Me.AllowOnceToolStripMenuItem.AutoSize = False
        Me.AllowOnceToolStripMenuItem.Name = "AllowOnceToolStripMenuItem"
        Me.AllowOnceToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.AllowOnceToolStripMenuItem.Text = "Allow once"
        '
        'AllowPermanentilyToolStripMenuItem
        '
        Me.AllowPermanentilyToolStripMenuItem.AutoSize = False
        Me.AllowPermanentilyToolStripMenuItem.Name = "AllowPermanentilyToolStripMenuItem"
        Me.AllowPermanentilyToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.AllowPermanentilyToolStripMenuItem.Text = "Allow permanently"
        '
        'tsBtnAddException
        '
        Me.tsBtnAddException.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnAddException.AutoSize = False
        Me.tsBtnAddException.Image = CType(resources.GetObject("tsBtnAddException.Image"), System.Drawing.Image)
        Me.tsBtnAddException.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnAddException.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.tsBtnAddException.Name = "tsBtnAddException"
        Me.tsBtnAddException.Size = New System.Drawing.Size(150, 22)
        Me.tsBtnAddException.Text = "Add Exception"
        Me.tsBtnAddException.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'menuImagesCenter
        '
        Me.menuImagesCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.copyPictureLink, Me.CopyPictureContentToolStripMenuItem, Me.savePicture, Me.openPicture, Me.ToolStripSeparator35, Me.viewSource})
        Me.menuImagesCenter.Name = "contextMenuStrip1"
        Me.menuImagesCenter.Size = New System.Drawing.Size(189, 120)
        '
        'copyPictureLink
        '
        Me.copyPictureLink.Name = "copyPictureLink"
        Me.copyPictureLink.Size = New System.Drawing.Size(188, 22)
        Me.copyPictureLink.Text = "Copy Picture Link"
        '
        'CopyPictureContentToolStripMenuItem
        '
        Me.CopyPictureContentToolStripMenuItem.Name = "CopyPictureContentToolStripMenuItem"
        Me.CopyPictureContentToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CopyPictureContentToolStripMenuItem.Text = "Copy Picture Content"
        '
        'savePicture
        '
        Me.savePicture.Name = "savePicture"
        Me.savePicture.ShowShortcutKeys = False
        Me.savePicture.Size = New System.Drawing.Size(188, 22)
        Me.savePicture.Text = "Save Picture"
        '
        'openPicture
        '
        Me.openPicture.Name = "openPicture"
        Me.openPicture.ShowShortcutKeys = False
        Me.openPicture.Size = New System.Drawing.Size(188, 22)
        Me.openPicture.Text = "Open Picture"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(185, 6)
        '
        'viewSource
        '
        Me.viewSource.Name = "viewSource"
        Me.viewSource.Size = New System.Drawing.Size(188, 22)
        Me.viewSource.Text = "View Source"
        '
        'tpLast
        '
        Me.tpLast.Location = New System.Drawing.Point(4, 32)
        Me.tpLast.Name = "tpLast"
        Me.tpLast.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLast.Size = New System.Drawing.Size(469, 228)
        Me.tpLast.TabIndex = 1
        Me.tpLast.ToolTipText = "New tab (Ctrl + T)"
        Me.tpLast.UseVisualStyleBackColor = True
        '
        'menuImagesSide
        '
        Me.menuImagesSide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCopyPic, Me.tsmiCopyCont, Me.tsmiSavePic, Me.tsmiOpenPic, Me.ToolStripSeparator34, Me.tsmiSource})
        Me.menuImagesSide.Name = "contextMenuStrip1"
        Me.menuImagesSide.Size = New System.Drawing.Size(189, 120)
        '
        'tsmiCopyPic
        '
        Me.tsmiCopyPic.Name = "tsmiCopyPic"
        Me.tsmiCopyPic.Size = New System.Drawing.Size(188, 22)
        Me.tsmiCopyPic.Text = "Copy Picture Link"
        '
        'tsmiCopyCont
        '
        Me.tsmiCopyCont.Name = "tsmiCopyCont"
        Me.tsmiCopyCont.Size = New System.Drawing.Size(188, 22)
        Me.tsmiCopyCont.Text = "Copy Picture Content"
        '
        'tsmiSavePic
        '
        Me.tsmiSavePic.Name = "tsmiSavePic"
        Me.tsmiSavePic.ShowShortcutKeys = False
        Me.tsmiSavePic.Size = New System.Drawing.Size(188, 22)
        Me.tsmiSavePic.Text = "Save Picture"
        '
        'tsmiOpenPic
        '
        Me.tsmiOpenPic.Name = "tsmiOpenPic"
        Me.tsmiOpenPic.ShowShortcutKeys = False
        Me.tsmiOpenPic.Size = New System.Drawing.Size(188, 22)
        Me.tsmiOpenPic.Text = "Open Picture"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(185, 6)
        '
        'tsmiSource
        '
        Me.tsmiSource.Name = "tsmiSource"
        Me.tsmiSource.Size = New System.Drawing.Size(188, 22)
        Me.tsmiSource.Text = "View Source"
        '
        'lsShow
        '
        Me.lsShow.AutoSize = True
        Me.lsShow.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lsShow.BackColor = System.Drawing.SystemColors.Control
        Me.lsShow.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lsShow.Location = New System.Drawing.Point(387, 19)
        Me.lsShow.Name = "lsShow"
        Me.lsShow.Size = New System.Drawing.Size(403, 20)
        Me.lsShow.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1148, 611)
        Me.Controls.Add(Me.lsShow)
        Me.Controls.Add(Me.tsPopUp)
        Me.Controls.Add(Me.pnMajor1)
        Me.Controls.Add(Me.msBarFav)
        Me.Controls.Add(Me.pnTopBar)
        Me.Controls.Add(Me.tsBottom)
        Me.Controls.Add(Me.tsTopMenu)
        Me.Controls.Add(Me.tsAlert)
        Me.Controls.Add(Me.msBarMenu)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "frmMain"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bellanex"
        Me.TransparencyKey = System.Drawing.Color.DarkRed
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.LeftTc1.ResumeLayout(False)
        Me.linkContextMenu.ResumeLayout(False)
        Me.histContextMenu.ResumeLayout(False)
        Me.menuTabCenter.ResumeLayout(False)
        Me.menuTabSide.ResumeLayout(False)
        Me.tsNavigatorMenu.ResumeLayout(False)
        Me.tsNavigatorMenu.PerformLayout()
        Me.toolBarContextMenu.ResumeLayout(False)
        Me.menNoLinksCenter.ResumeLayout(False)
        Me.menuInsideWbSide.ResumeLayout(False)
        Me.favContextMenu.ResumeLayout(False)
        Me.tsBottom.ResumeLayout(False)
        Me.tsBottom.PerformLayout()
        Me.tsTopMenu.ResumeLayout(False)
        Me.tsTopMenu.PerformLayout()
        Me.msBarMenu.ResumeLayout(False)
        Me.msBarMenu.PerformLayout()
        Me.msBarFav.ResumeLayout(False)
        Me.msBarFav.PerformLayout()
        Me.scBellanexBrowser.Panel1.ResumeLayout(False)
        Me.scBellanexBrowser.Panel2.ResumeLayout(False)
        CType(Me.scBellanexBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBellanexBrowser.ResumeLayout(False)
        Me.tcShowGallery.ResumeLayout(False)
        Me.tpWb.ResumeLayout(False)
        Me.pnWebSite.ResumeLayout(False)
        Me.pnFav1.ResumeLayout(False)
        Me.pnInside6.ResumeLayout(False)
        Me.cMenuLv.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnG1.ResumeLayout(False)
        Me.pnMost1.ResumeLayout(False)
        Me.pnInside4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.pnLast1.ResumeLayout(False)
        Me.pnInside5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.tpList.ResumeLayout(False)
        Me.pnList.ResumeLayout(False)
        Me.pnG2.ResumeLayout(False)
        Me.pnMost2.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.pnLast2.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.pnFav2.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.scAllBrowser.Panel1.ResumeLayout(False)
        Me.scAllBrowser.Panel2.ResumeLayout(False)
        CType(Me.scAllBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scAllBrowser.ResumeLayout(False)
        Me.scMainBrowser.Panel1.ResumeLayout(False)
        Me.scMainBrowser.Panel2.ResumeLayout(False)
        CType(Me.scMainBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMainBrowser.ResumeLayout(False)
        Me.tcCenter200.ResumeLayout(False)
        Me.tpLast1.ResumeLayout(False)
        Me.scBottomDev.Panel1.ResumeLayout(False)
        CType(Me.scBottomDev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBottomDev.ResumeLayout(False)
        Me.tcFavHis.ResumeLayout(False)
        Me.favTabPage.ResumeLayout(False)
        Me.pnFav.ResumeLayout(False)
        Me.pnFav.PerformLayout()
        Me.historyTabPage.ResumeLayout(False)
        Me.pnTree.ResumeLayout(False)
        Me.pnSearch.ResumeLayout(False)
        Me.pnSearch.PerformLayout()
        Me.groupTabPage.ResumeLayout(False)
        Me.pnBottom.ResumeLayout(False)
        Me.pnBottom.PerformLayout()
        Me.scSecondaryBrowser.Panel1.ResumeLayout(False)
        Me.scSecondaryBrowser.Panel2.ResumeLayout(False)
        CType(Me.scSecondaryBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSecondaryBrowser.ResumeLayout(False)
        Me.tcSide200.ResumeLayout(False)
        Me.tpLast2.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlBarUp.ResumeLayout(False)
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxColorSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.tsAlert.ResumeLayout(False)
        Me.tsAlert.PerformLayout()
        Me.menuLinksCenter.ResumeLayout(False)
        Me.pnTopBar.ResumeLayout(False)
        Me.pnMajor1.ResumeLayout(False)
        Me.tsPopUp.ResumeLayout(False)
        Me.tsPopUp.PerformLayout()
        Me.menuImagesCenter.ResumeLayout(False)
        Me.menuImagesSide.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region

End Class
