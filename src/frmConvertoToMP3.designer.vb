<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertoToMP3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertoToMP3))
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.txtConfirmURL = New System.Windows.Forms.TextBox()
        Me.pbURL = New System.Windows.Forms.PictureBox()
        Me.lblDesUrl = New System.Windows.Forms.Label()
        Me.bw1 = New System.ComponentModel.BackgroundWorker()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.g1 = New System.Windows.Forms.WebBrowser()
        Me.tmConvert = New System.Windows.Forms.Timer(Me.components)
        Me.btnDownloadShow = New System.Windows.Forms.Button()
        Me.tmShow = New System.Windows.Forms.Timer(Me.components)
        Me.tmhide = New System.Windows.Forms.Timer(Me.components)
        Me.pbWaiting = New System.Windows.Forms.PictureBox()
        CType(Me.pbURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWaiting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnConvert
        '
        Me.btnConvert.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnConvert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConvert.FlatAppearance.BorderSize = 0
        Me.btnConvert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConvert.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnConvert.Location = New System.Drawing.Point(341, 80)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(114, 27)
        Me.btnConvert.TabIndex = 0
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = False
        '
        'txtConfirmURL
        '
        Me.txtConfirmURL.Location = New System.Drawing.Point(127, 39)
        Me.txtConfirmURL.Name = "txtConfirmURL"
        Me.txtConfirmURL.Size = New System.Drawing.Size(332, 20)
        Me.txtConfirmURL.TabIndex = 1
        '
        'pbURL
        '
        Me.pbURL.Location = New System.Drawing.Point(13, 12)
        Me.pbURL.Name = "pbURL"
        Me.pbURL.Size = New System.Drawing.Size(100, 94)
        Me.pbURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbURL.TabIndex = 2
        Me.pbURL.TabStop = False
        '
        'lblDesUrl
        '
        Me.lblDesUrl.AutoSize = True
        Me.lblDesUrl.Location = New System.Drawing.Point(127, 20)
        Me.lblDesUrl.Name = "lblDesUrl"
        Me.lblDesUrl.Size = New System.Drawing.Size(60, 13)
        Me.lblDesUrl.TabIndex = 3
        Me.lblDesUrl.Text = "Url Source:"
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(-4, -2)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(481, 10)
        Me.pbProgress.TabIndex = 6
        '
        'g1
        '
        Me.g1.AllowWebBrowserDrop = False
        Me.g1.IsWebBrowserContextMenuEnabled = False
        Me.g1.Location = New System.Drawing.Point(50, 152)
        Me.g1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.g1.Name = "g1"
        Me.g1.ScriptErrorsSuppressed = True
        Me.g1.Size = New System.Drawing.Size(372, 253)
        Me.g1.TabIndex = 7
        '
        'btnDownloadShow
        '
        Me.btnDownloadShow.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnDownloadShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDownloadShow.FlatAppearance.BorderSize = 0
        Me.btnDownloadShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownloadShow.Image = CType(resources.GetObject("btnDownloadShow.Image"), System.Drawing.Image)
        Me.btnDownloadShow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDownloadShow.Location = New System.Drawing.Point(130, 80)
        Me.btnDownloadShow.Name = "btnDownloadShow"
        Me.btnDownloadShow.Size = New System.Drawing.Size(110, 29)
        Me.btnDownloadShow.TabIndex = 8
        Me.btnDownloadShow.Text = "Download"
        Me.btnDownloadShow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDownloadShow.UseVisualStyleBackColor = False
        '
        'pbWaiting
        '
        Me.pbWaiting.Image = CType(resources.GetObject("pbWaiting.Image"), System.Drawing.Image)
        Me.pbWaiting.Location = New System.Drawing.Point(311, 80)
        Me.pbWaiting.Name = "pbWaiting"
        Me.pbWaiting.Size = New System.Drawing.Size(20, 20)
        Me.pbWaiting.TabIndex = 9
        Me.pbWaiting.TabStop = False
        '
        'frmConvertoToMP3
        '
        Me.ClientSize = New System.Drawing.Size(478, 121)
        Me.Controls.Add(Me.pbWaiting)
        Me.Controls.Add(Me.btnDownloadShow)
        Me.Controls.Add(Me.g1)
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.lblDesUrl)
        Me.Controls.Add(Me.pbURL)
        Me.Controls.Add(Me.txtConfirmURL)
        Me.Controls.Add(Me.btnConvert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvertoToMP3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convert video to MP3"
        CType(Me.pbURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWaiting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblUrl As System.Windows.Forms.Label
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents tm1 As System.Windows.Forms.Timer
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents pbDefault As System.Windows.Forms.PictureBox
    Friend WithEvents imgLoading As System.Windows.Forms.ImageList
    Friend WithEvents GeckoSource As Gecko.GeckoWebBrowser
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents txtConfirmURL As System.Windows.Forms.TextBox
    Friend WithEvents pbURL As System.Windows.Forms.PictureBox
    Friend WithEvents lblDesUrl As System.Windows.Forms.Label
    Friend WithEvents bw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents pbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents g1 As System.Windows.Forms.WebBrowser
    Friend WithEvents tmConvert As System.Windows.Forms.Timer
    Friend WithEvents btnDownloadShow As System.Windows.Forms.Button
    Friend WithEvents tmShow As System.Windows.Forms.Timer
    Friend WithEvents tmhide As System.Windows.Forms.Timer
    Friend WithEvents pbWaiting As System.Windows.Forms.PictureBox
End Class
