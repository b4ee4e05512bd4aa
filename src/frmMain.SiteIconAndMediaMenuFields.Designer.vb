Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents CustomizeTitleWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlyImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlyTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageAndTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddToMyGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToMyGroupsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToMyGroupsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageContentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLinkToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportExportUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorSiteIcon As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents RecentlyOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSilentTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmS As System.Windows.Forms.Timer
    Friend WithEvents imgLoading As System.Windows.Forms.ImageList
    Friend WithEvents tmLoading As System.Windows.Forms.Timer
    Friend WithEvents OpenMoreHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scBellanexBrowser As System.Windows.Forms.SplitContainer
    Friend WithEvents VideoPlaybackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMediaFeatures As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsbtnGallery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpLast As System.Windows.Forms.TabPage
    Friend WithEvents ManageBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorSearchButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents msBarMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnBackColorWord As System.Windows.Forms.Button
    Friend WithEvents bntScreenShot As System.Windows.Forms.Button
    Friend WithEvents nud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBoxColorSelected As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
