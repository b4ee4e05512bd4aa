Partial Class frmInternetOption
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInternetOption))
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.tmPic = New System.Windows.Forms.Timer(Me.components)
        Me.tmShowHide = New System.Windows.Forms.Timer(Me.components)
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.tcSettings = New Bellanex.SettingTabControl()
        Me.x1 = New System.Windows.Forms.TabPage()
        Me.pnTab1 = New System.Windows.Forms.Panel()
        Me.gbLg = New System.Windows.Forms.GroupBox()
        Me.rbFrench = New System.Windows.Forms.RadioButton()
        Me.rbEnglish = New System.Windows.Forms.RadioButton()
        Me.rbSpanish = New System.Windows.Forms.RadioButton()
        Me.lblSaved = New System.Windows.Forms.Label()
        Me.gbThemes = New System.Windows.Forms.GroupBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.rbBlue = New System.Windows.Forms.RadioButton()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.rbGray = New System.Windows.Forms.RadioButton()
        Me.rbGreen = New System.Windows.Forms.RadioButton()
        Me.rbOrange = New System.Windows.Forms.RadioButton()
        Me.gbSearch = New System.Windows.Forms.GroupBox()
        Me.rbS3 = New System.Windows.Forms.RadioButton()
        Me.rbS2 = New System.Windows.Forms.RadioButton()
        Me.rbS1 = New System.Windows.Forms.RadioButton()
        Me.btnSearchProvider = New System.Windows.Forms.Button()
        Me.btnThemes = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbZoomedImage = New System.Windows.Forms.CheckBox()
        Me.lblDropDown = New System.Windows.Forms.Label()
        Me.nud1 = New System.Windows.Forms.NumericUpDown()
        Me.btnProxy = New System.Windows.Forms.Button()
        Me.cbTabAlignment = New System.Windows.Forms.CheckBox()
        Me.cbScroll = New System.Windows.Forms.CheckBox()
        Me.cbPopUp = New System.Windows.Forms.CheckBox()
        Me.cbMultiTab = New System.Windows.Forms.CheckBox()
        Me.cbDualMode = New System.Windows.Forms.CheckBox()
        Me.cbCloseAllTab = New System.Windows.Forms.CheckBox()
        Me.gbCleanHistory = New System.Windows.Forms.GroupBox()
        Me.btnDeleteHistory = New System.Windows.Forms.Button()
        Me.cbDeleteHistory = New System.Windows.Forms.CheckBox()
        Me.gbHomePage = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btnCurrentUrl = New System.Windows.Forms.Button()
        Me.btnBlankUrl = New System.Windows.Forms.Button()
        Me.cbBellanexHP = New System.Windows.Forms.CheckBox()
        Me.txtUrlHome = New System.Windows.Forms.TextBox()
        Me.x2 = New System.Windows.Forms.TabPage()
        Me.pn7 = New System.Windows.Forms.Panel()
        Me.btnSource = New System.Windows.Forms.Button()
        Me.pn10 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnWholeScreen = New System.Windows.Forms.Button()
        Me.pn6 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnTextEditor = New System.Windows.Forms.Button()
        Me.pn9 = New System.Windows.Forms.Panel()
        Me.btnCapturePart = New System.Windows.Forms.Button()
        Me.pn8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnCopySelection = New System.Windows.Forms.Button()
        Me.pn3 = New System.Windows.Forms.Panel()
        Me.lblShortCut = New System.Windows.Forms.Label()
        Me.btnDual = New System.Windows.Forms.Button()
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnTabManager = New System.Windows.Forms.Button()
        Me.pn4 = New System.Windows.Forms.Panel()
        Me.btnGroups = New System.Windows.Forms.Button()
        Me.pn2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnGallery = New System.Windows.Forms.Button()
        Me.pn5 = New System.Windows.Forms.Panel()
        Me.btnBookmarks = New System.Windows.Forms.Button()
        Me.x3 = New System.Windows.Forms.TabPage()
        Me.lblSecurity = New System.Windows.Forms.Label()
        Me.lblExtensions = New System.Windows.Forms.Label()
        Me.pnSecurity = New System.Windows.Forms.Panel()
        Me.pntop = New System.Windows.Forms.Panel()
        Me.cbReadMode = New System.Windows.Forms.CheckBox()
        Me.pbReadMode = New System.Windows.Forms.PictureBox()
        Me.cbShare = New System.Windows.Forms.CheckBox()
        Me.pbShare = New System.Windows.Forms.PictureBox()
        Me.cbTakePic = New System.Windows.Forms.CheckBox()
        Me.pbPic = New System.Windows.Forms.PictureBox()
        Me.cbTabManager = New System.Windows.Forms.CheckBox()
        Me.pbTM = New System.Windows.Forms.PictureBox()
        Me.cbTop5 = New System.Windows.Forms.CheckBox()
        Me.pcTop5 = New System.Windows.Forms.PictureBox()
        Me.cbPicture = New System.Windows.Forms.CheckBox()
        Me.cbTurnOff = New System.Windows.Forms.CheckBox()
        Me.cbYoutube = New System.Windows.Forms.CheckBox()
        Me.cbTurbo = New System.Windows.Forms.CheckBox()
        Me.pbM = New System.Windows.Forms.PictureBox()
        Me.pbL = New System.Windows.Forms.PictureBox()
        Me.pbY = New System.Windows.Forms.PictureBox()
        Me.pbTurbo = New System.Windows.Forms.PictureBox()
        Me.x4 = New System.Windows.Forms.TabPage()
        Me.x6 = New System.Windows.Forms.TabPage()
        Me.llForum = New System.Windows.Forms.LinkLabel()
        Me.lblD = New System.Windows.Forms.Label()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.pbDonate = New System.Windows.Forms.PictureBox()
        Me.gbVersion = New System.Windows.Forms.GroupBox()
        Me.lblBellanex = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCreator = New System.Windows.Forms.Label()
        Me.llDonate = New System.Windows.Forms.LinkLabel()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.btnSearchNow = New System.Windows.Forms.Button()
        Me.gbUpdate = New System.Windows.Forms.GroupBox()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnMajor.SuspendLayout()
        Me.tcSettings.SuspendLayout()
        Me.x1.SuspendLayout()
        Me.pnTab1.SuspendLayout()
        Me.gbLg.SuspendLayout()
        Me.gbThemes.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSearch.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCleanHistory.SuspendLayout()
        Me.gbHomePage.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.x2.SuspendLayout()
        Me.pn7.SuspendLayout()
        Me.pn10.SuspendLayout()
        Me.pn6.SuspendLayout()
        Me.pn9.SuspendLayout()
        Me.pn8.SuspendLayout()
        Me.pn3.SuspendLayout()
        Me.pn1.SuspendLayout()
        Me.pn4.SuspendLayout()
        Me.pn2.SuspendLayout()
        Me.pn5.SuspendLayout()
        Me.x3.SuspendLayout()
        Me.pntop.SuspendLayout()
        CType(Me.pbReadMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbShare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcTop5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTurbo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.x6.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVersion.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbUpdate.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1427304729_youtube3-32.png")
        Me.imgList.Images.SetKeyName(1, "1427656793_tv.png")
        Me.imgList.Images.SetKeyName(2, "1431061154_cloud_storage.png")
        Me.imgList.Images.SetKeyName(3, "1408191125_share.png")
        Me.imgList.Images.SetKeyName(4, "1427190915_edit_property.png")
        Me.imgList.Images.SetKeyName(5, "1451166424_about.png")
        Me.imgList.Images.SetKeyName(6, "1456924624_extensions.png")
        Me.imgList.Images.SetKeyName(7, "1420052129_Security Centre.png")
        '
        'tmPic
        '
        Me.tmPic.Interval = 500
        '
        'pnMajor
        '
        Me.pnMajor.Controls.Add(Me.tcSettings)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(802, 547)
        Me.pnMajor.TabIndex = 1
        '
        'tcSettings
        '
        Me.tcSettings.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tcSettings.Controls.Add(Me.x1)
        Me.tcSettings.Controls.Add(Me.x2)
        Me.tcSettings.Controls.Add(Me.x3)
        Me.tcSettings.Controls.Add(Me.x4)
        Me.tcSettings.Controls.Add(Me.x6)
        Me.tcSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcSettings.ImageList = Me.imgList
        Me.tcSettings.ItemSize = New System.Drawing.Size(44, 136)
        Me.tcSettings.Location = New System.Drawing.Point(0, 0)
        Me.tcSettings.Multiline = True
        Me.tcSettings.Name = "tcSettings"
        Me.tcSettings.SelectedIndex = 0
        Me.tcSettings.Size = New System.Drawing.Size(802, 547)
        Me.tcSettings.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcSettings.TabIndex = 1
        '
        'x1
        '
        Me.x1.BackColor = System.Drawing.Color.White
        Me.x1.Controls.Add(Me.pnTab1)
        Me.x1.ImageIndex = 3
        Me.x1.Location = New System.Drawing.Point(140, 4)
        Me.x1.Name = "x1"
        Me.x1.Padding = New System.Windows.Forms.Padding(3)
        Me.x1.Size = New System.Drawing.Size(658, 539)
        Me.x1.TabIndex = 0
        Me.x1.Text = "Settings"
        '
        'pnTab1
        '
        Me.pnTab1.AutoScroll = True
        Me.pnTab1.Controls.Add(Me.gbLg)
        Me.pnTab1.Controls.Add(Me.lblSaved)
        Me.pnTab1.Controls.Add(Me.gbThemes)
        Me.pnTab1.Controls.Add(Me.gbSearch)
        Me.pnTab1.Controls.Add(Me.GroupBox3)
        Me.pnTab1.Controls.Add(Me.gbCleanHistory)
        Me.pnTab1.Controls.Add(Me.gbHomePage)
        Me.pnTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTab1.Location = New System.Drawing.Point(3, 3)
        Me.pnTab1.Name = "pnTab1"
        Me.pnTab1.Size = New System.Drawing.Size(652, 533)
        Me.pnTab1.TabIndex = 0
        '
        'gbLg
        '
        Me.gbLg.Controls.Add(Me.rbFrench)
        Me.gbLg.Controls.Add(Me.rbEnglish)
        Me.gbLg.Controls.Add(Me.rbSpanish)
        Me.gbLg.Location = New System.Drawing.Point(27, 678)
        Me.gbLg.Name = "gbLg"
        Me.gbLg.Size = New System.Drawing.Size(587, 65)
        Me.gbLg.TabIndex = 8
        Me.gbLg.TabStop = False
        Me.gbLg.Text = "Language"
        '
        'rbFrench
        '
        Me.rbFrench.AutoSize = True
        Me.rbFrench.Location = New System.Drawing.Point(426, 29)
        Me.rbFrench.Name = "rbFrench"
        Me.rbFrench.Size = New System.Drawing.Size(65, 17)
        Me.rbFrench.TabIndex = 10
        Me.rbFrench.Text = "Français"
        Me.rbFrench.UseVisualStyleBackColor = True
        '
        'rbEnglish
        '
        Me.rbEnglish.AutoSize = True
        Me.rbEnglish.Location = New System.Drawing.Point(235, 29)
        Me.rbEnglish.Name = "rbEnglish"
        Me.rbEnglish.Size = New System.Drawing.Size(59, 17)
        Me.rbEnglish.TabIndex = 9
        Me.rbEnglish.Text = "English"
        Me.rbEnglish.UseVisualStyleBackColor = True
        '
        'rbSpanish
        '
        Me.rbSpanish.AutoSize = True
        Me.rbSpanish.Location = New System.Drawing.Point(50, 28)
        Me.rbSpanish.Name = "rbSpanish"
        Me.rbSpanish.Size = New System.Drawing.Size(63, 17)
        Me.rbSpanish.TabIndex = 8
        Me.rbSpanish.Text = "Español"
        Me.rbSpanish.UseVisualStyleBackColor = True
        '
        'lblSaved
        '
        Me.lblSaved.AutoSize = True
        Me.lblSaved.BackColor = System.Drawing.Color.Transparent
        Me.lblSaved.ForeColor = System.Drawing.Color.DimGray
        Me.lblSaved.Location = New System.Drawing.Point(428, 8)
        Me.lblSaved.Name = "lblSaved"
        Me.lblSaved.Size = New System.Drawing.Size(115, 13)
        Me.lblSaved.TabIndex = 7
        Me.lblSaved.Text = "Your Settings is saved!"
        '
        'gbThemes
        '
        Me.gbThemes.Controls.Add(Me.PictureBox9)
        Me.gbThemes.Controls.Add(Me.rbBlue)
        Me.gbThemes.Controls.Add(Me.PictureBox8)
        Me.gbThemes.Controls.Add(Me.PictureBox7)
        Me.gbThemes.Controls.Add(Me.PictureBox6)
        Me.gbThemes.Controls.Add(Me.rbGray)
        Me.gbThemes.Controls.Add(Me.rbGreen)
        Me.gbThemes.Controls.Add(Me.rbOrange)
        Me.gbThemes.Controls.Add(Me.btnThemes)
        Me.gbThemes.Location = New System.Drawing.Point(27, 544)
        Me.gbThemes.Name = "gbThemes"
        Me.gbThemes.Size = New System.Drawing.Size(587, 115)
        Me.gbThemes.TabIndex = 6
        Me.gbThemes.TabStop = False
        Me.gbThemes.Text = "Themes"
        '
        'btnThemes
        '
        Me.btnThemes.Location = New System.Drawing.Point(540, 86)
        Me.btnThemes.Name = "btnThemes"
        Me.btnThemes.Size = New System.Drawing.Size(44, 23)
        Me.btnThemes.TabIndex = 13
        Me.btnThemes.Text = "..."
        Me.btnThemes.UseVisualStyleBackColor = True
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox9.Location = New System.Drawing.Point(446, 19)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(90, 77)
        Me.PictureBox9.TabIndex = 12
        Me.PictureBox9.TabStop = False
        '
        'rbBlue
        '
        Me.rbBlue.AutoSize = True
        Me.rbBlue.BackColor = System.Drawing.Color.Transparent
        Me.rbBlue.Location = New System.Drawing.Point(426, 38)
        Me.rbBlue.Name = "rbBlue"
        Me.rbBlue.Size = New System.Drawing.Size(14, 13)
        Me.rbBlue.TabIndex = 11
        Me.rbBlue.TabStop = True
        Me.rbBlue.UseVisualStyleBackColor = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PictureBox8.Location = New System.Drawing.Point(316, 19)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(90, 77)
        Me.PictureBox8.TabIndex = 10
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox7.Location = New System.Drawing.Point(187, 19)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(90, 77)
        Me.PictureBox7.TabIndex = 9
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox6.Location = New System.Drawing.Point(57, 19)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(90, 77)
        Me.PictureBox6.TabIndex = 8
        Me.PictureBox6.TabStop = False
        '
        'rbGray
        '
        Me.rbGray.AutoSize = True
        Me.rbGray.BackColor = System.Drawing.Color.Transparent
        Me.rbGray.Location = New System.Drawing.Point(296, 38)
        Me.rbGray.Name = "rbGray"
        Me.rbGray.Size = New System.Drawing.Size(14, 13)
        Me.rbGray.TabIndex = 7
        Me.rbGray.UseVisualStyleBackColor = False
        '
        'rbGreen
        '
        Me.rbGreen.AutoSize = True
        Me.rbGreen.BackColor = System.Drawing.Color.Transparent
        Me.rbGreen.Location = New System.Drawing.Point(167, 40)
        Me.rbGreen.Name = "rbGreen"
        Me.rbGreen.Size = New System.Drawing.Size(14, 13)
        Me.rbGreen.TabIndex = 6
        Me.rbGreen.TabStop = True
        Me.rbGreen.UseVisualStyleBackColor = False
        '
        'rbOrange
        '
        Me.rbOrange.AutoSize = True
        Me.rbOrange.BackColor = System.Drawing.Color.Transparent
        Me.rbOrange.Location = New System.Drawing.Point(37, 40)
        Me.rbOrange.Name = "rbOrange"
        Me.rbOrange.Size = New System.Drawing.Size(14, 13)
        Me.rbOrange.TabIndex = 5
        Me.rbOrange.TabStop = True
        Me.rbOrange.UseVisualStyleBackColor = False
        '
        'gbSearch
        '
        Me.gbSearch.Controls.Add(Me.rbS3)
        Me.gbSearch.Controls.Add(Me.rbS2)
        Me.gbSearch.Controls.Add(Me.rbS1)
        Me.gbSearch.Controls.Add(Me.btnSearchProvider)
        Me.gbSearch.Location = New System.Drawing.Point(27, 446)
        Me.gbSearch.Name = "gbSearch"
        Me.gbSearch.Size = New System.Drawing.Size(587, 84)
        Me.gbSearch.TabIndex = 5
        Me.gbSearch.TabStop = False
        Me.gbSearch.Text = "Search Provider"
        '
        'rbS3
        '
        Me.rbS3.AutoSize = True
        Me.rbS3.Location = New System.Drawing.Point(233, 40)
        Me.rbS3.Name = "rbS3"
        Me.rbS3.Size = New System.Drawing.Size(61, 17)
        Me.rbS3.TabIndex = 7
        Me.rbS3.TabStop = True
        Me.rbS3.Text = "Yandex"
        Me.rbS3.UseVisualStyleBackColor = True
        '
        'rbS2
        '
        Me.rbS2.AutoSize = True
        Me.rbS2.Location = New System.Drawing.Point(134, 40)
        Me.rbS2.Name = "rbS2"
        Me.rbS2.Size = New System.Drawing.Size(49, 17)
        Me.rbS2.TabIndex = 6
        Me.rbS2.TabStop = True
        Me.rbS2.Text = "Bing"
        Me.rbS2.UseVisualStyleBackColor = True
        '
        'rbS1
        '
        Me.rbS1.AutoSize = True
        Me.rbS1.Location = New System.Drawing.Point(37, 39)
        Me.rbS1.Name = "rbS1"
        Me.rbS1.Size = New System.Drawing.Size(59, 17)
        Me.rbS1.TabIndex = 5
        Me.rbS1.TabStop = True
        Me.rbS1.Text = "Google"
        Me.rbS1.UseVisualStyleBackColor = True
        '
        'btnSearchProvider
        '
        Me.btnSearchProvider.Location = New System.Drawing.Point(457, 37)
        Me.btnSearchProvider.Name = "btnSearchProvider"
        Me.btnSearchProvider.Size = New System.Drawing.Size(107, 23)
        Me.btnSearchProvider.TabIndex = 4
        Me.btnSearchProvider.Text = "More..."
        Me.btnSearchProvider.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbZoomedImage)
        Me.GroupBox3.Controls.Add(Me.lblDropDown)
        Me.GroupBox3.Controls.Add(Me.nud1)
        Me.GroupBox3.Controls.Add(Me.btnProxy)
        Me.GroupBox3.Controls.Add(Me.cbTabAlignment)
        Me.GroupBox3.Controls.Add(Me.cbScroll)
        Me.GroupBox3.Controls.Add(Me.cbPopUp)
        Me.GroupBox3.Controls.Add(Me.cbMultiTab)
        Me.GroupBox3.Controls.Add(Me.cbDualMode)
        Me.GroupBox3.Controls.Add(Me.cbCloseAllTab)
        Me.GroupBox3.Location = New System.Drawing.Point(27, 201)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(587, 232)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Auto"
        '
        'cbZoomedImage
        '
        Me.cbZoomedImage.AutoSize = True
        Me.cbZoomedImage.Location = New System.Drawing.Point(27, 163)
        Me.cbZoomedImage.Name = "cbZoomedImage"
        Me.cbZoomedImage.Size = New System.Drawing.Size(97, 17)
        Me.cbZoomedImage.TabIndex = 11
        Me.cbZoomedImage.Text = "Zoomed Image"
        Me.cbZoomedImage.UseVisualStyleBackColor = True
        '
        'lblDropDown
        '
        Me.lblDropDown.AutoSize = True
        Me.lblDropDown.Location = New System.Drawing.Point(26, 187)
        Me.lblDropDown.Name = "lblDropDown"
        Me.lblDropDown.Size = New System.Drawing.Size(65, 13)
        Me.lblDropDown.TabIndex = 10
        Me.lblDropDown.Text = "Max per day"
        '
        'nud1
        '
        Me.nud1.Location = New System.Drawing.Point(25, 205)
        Me.nud1.Name = "nud1"
        Me.nud1.Size = New System.Drawing.Size(47, 20)
        Me.nud1.TabIndex = 9
        '
        'btnProxy
        '
        Me.btnProxy.Location = New System.Drawing.Point(457, 177)
        Me.btnProxy.Name = "btnProxy"
        Me.btnProxy.Size = New System.Drawing.Size(107, 23)
        Me.btnProxy.TabIndex = 3
        Me.btnProxy.Text = "Proxy"
        Me.btnProxy.UseVisualStyleBackColor = True
        '
        'cbTabAlignment
        '
        Me.cbTabAlignment.AutoCheck = False
        Me.cbTabAlignment.AutoSize = True
        Me.cbTabAlignment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTabAlignment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbTabAlignment.ImageKey = "1427656793_tv.png"
        Me.cbTabAlignment.Location = New System.Drawing.Point(26, 140)
        Me.cbTabAlignment.Name = "cbTabAlignment"
        Me.cbTabAlignment.Size = New System.Drawing.Size(91, 17)
        Me.cbTabAlignment.TabIndex = 8
        Me.cbTabAlignment.Text = "Tab Alignment"
        Me.cbTabAlignment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbTabAlignment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cbTabAlignment.UseVisualStyleBackColor = True
        '
        'cbScroll
        '
        Me.cbScroll.AutoSize = True
        Me.cbScroll.Location = New System.Drawing.Point(26, 117)
        Me.cbScroll.Name = "cbScroll"
        Me.cbScroll.Size = New System.Drawing.Size(52, 17)
        Me.cbScroll.TabIndex = 7
        Me.cbScroll.Text = "Scroll"
        Me.cbScroll.UseVisualStyleBackColor = True
        '
        'cbPopUp
        '
        Me.cbPopUp.AutoSize = True
        Me.cbPopUp.Location = New System.Drawing.Point(26, 94)
        Me.cbPopUp.Name = "cbPopUp"
        Me.cbPopUp.Size = New System.Drawing.Size(59, 17)
        Me.cbPopUp.TabIndex = 6
        Me.cbPopUp.Text = "PopUp"
        Me.cbPopUp.UseVisualStyleBackColor = True
        '
        'cbMultiTab
        '
        Me.cbMultiTab.AutoSize = True
        Me.cbMultiTab.Location = New System.Drawing.Point(26, 71)
        Me.cbMultiTab.Name = "cbMultiTab"
        Me.cbMultiTab.Size = New System.Drawing.Size(67, 17)
        Me.cbMultiTab.TabIndex = 5
        Me.cbMultiTab.Text = "MultiTab"
        Me.cbMultiTab.UseVisualStyleBackColor = True
        '
        'cbDualMode
        '
        Me.cbDualMode.AutoSize = True
        Me.cbDualMode.Location = New System.Drawing.Point(26, 48)
        Me.cbDualMode.Name = "cbDualMode"
        Me.cbDualMode.Size = New System.Drawing.Size(78, 17)
        Me.cbDualMode.TabIndex = 4
        Me.cbDualMode.Text = "Dual Mode"
        Me.cbDualMode.UseVisualStyleBackColor = True
        '
        'cbCloseAllTab
        '
        Me.cbCloseAllTab.AutoSize = True
        Me.cbCloseAllTab.Location = New System.Drawing.Point(26, 25)
        Me.cbCloseAllTab.Name = "cbCloseAllTab"
        Me.cbCloseAllTab.Size = New System.Drawing.Size(83, 17)
        Me.cbCloseAllTab.TabIndex = 3
        Me.cbCloseAllTab.Text = "Close all tab"
        Me.cbCloseAllTab.UseVisualStyleBackColor = True
        '
        'gbCleanHistory
        '
        Me.gbCleanHistory.Controls.Add(Me.btnDeleteHistory)
        Me.gbCleanHistory.Controls.Add(Me.cbDeleteHistory)
        Me.gbCleanHistory.Location = New System.Drawing.Point(27, 134)
        Me.gbCleanHistory.Name = "gbCleanHistory"
        Me.gbCleanHistory.Size = New System.Drawing.Size(587, 64)
        Me.gbCleanHistory.TabIndex = 1
        Me.gbCleanHistory.TabStop = False
        Me.gbCleanHistory.Text = "History"
        '
        'btnDeleteHistory
        '
        Me.btnDeleteHistory.Location = New System.Drawing.Point(457, 21)
        Me.btnDeleteHistory.Name = "btnDeleteHistory"
        Me.btnDeleteHistory.Size = New System.Drawing.Size(107, 23)
        Me.btnDeleteHistory.TabIndex = 3
        Me.btnDeleteHistory.Text = "Delete more..."
        Me.btnDeleteHistory.UseVisualStyleBackColor = True
        '
        'cbDeleteHistory
        '
        Me.cbDeleteHistory.AutoSize = True
        Me.cbDeleteHistory.Location = New System.Drawing.Point(26, 27)
        Me.cbDeleteHistory.Name = "cbDeleteHistory"
        Me.cbDeleteHistory.Size = New System.Drawing.Size(214, 17)
        Me.cbDeleteHistory.TabIndex = 2
        Me.cbDeleteHistory.Text = "Delete history when closing the program"
        Me.cbDeleteHistory.UseVisualStyleBackColor = True
        '
        'gbHomePage
        '
        Me.gbHomePage.Controls.Add(Me.PictureBox3)
        Me.gbHomePage.Controls.Add(Me.btnCurrentUrl)
        Me.gbHomePage.Controls.Add(Me.btnBlankUrl)
        Me.gbHomePage.Controls.Add(Me.cbBellanexHP)
        Me.gbHomePage.Controls.Add(Me.txtUrlHome)
        Me.gbHomePage.Location = New System.Drawing.Point(27, 20)
        Me.gbHomePage.Name = "gbHomePage"
        Me.gbHomePage.Size = New System.Drawing.Size(587, 108)
        Me.gbHomePage.TabIndex = 0
        Me.gbHomePage.TabStop = False
        Me.gbHomePage.Text = "Home page"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(42, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'btnCurrentUrl
        '
        Me.btnCurrentUrl.Location = New System.Drawing.Point(457, 72)
        Me.btnCurrentUrl.Name = "btnCurrentUrl"
        Me.btnCurrentUrl.Size = New System.Drawing.Size(107, 23)
        Me.btnCurrentUrl.TabIndex = 3
        Me.btnCurrentUrl.Text = "Use Blank"
        Me.btnCurrentUrl.UseVisualStyleBackColor = True
        '
        'btnBlankUrl
        '
        Me.btnBlankUrl.Location = New System.Drawing.Point(344, 72)
        Me.btnBlankUrl.Name = "btnBlankUrl"
        Me.btnBlankUrl.Size = New System.Drawing.Size(107, 23)
        Me.btnBlankUrl.TabIndex = 2
        Me.btnBlankUrl.Text = "Use Current"
        Me.btnBlankUrl.UseVisualStyleBackColor = True
        '
        'cbBellanexHP
        '
        Me.cbBellanexHP.AutoSize = True
        Me.cbBellanexHP.Location = New System.Drawing.Point(78, 57)
        Me.cbBellanexHP.Name = "cbBellanexHP"
        Me.cbBellanexHP.Size = New System.Drawing.Size(115, 17)
        Me.cbBellanexHP.TabIndex = 1
        Me.cbBellanexHP.Text = "Bellanex home page"
        Me.cbBellanexHP.UseVisualStyleBackColor = True
        '
        'txtUrlHome
        '
        Me.txtUrlHome.Location = New System.Drawing.Point(78, 28)
        Me.txtUrlHome.Name = "txtUrlHome"
        Me.txtUrlHome.Size = New System.Drawing.Size(465, 20)
        Me.txtUrlHome.TabIndex = 0
        '
        'x2
        '
        Me.x2.AutoScroll = True
        Me.x2.BackColor = System.Drawing.Color.White
        Me.x2.Controls.Add(Me.pn7)
        Me.x2.Controls.Add(Me.pn10)
        Me.x2.Controls.Add(Me.pn6)
        Me.x2.Controls.Add(Me.pn9)
        Me.x2.Controls.Add(Me.pn8)
        Me.x2.Controls.Add(Me.pn3)
        Me.x2.Controls.Add(Me.pn1)
        Me.x2.Controls.Add(Me.pn4)
        Me.x2.Controls.Add(Me.pn2)
        Me.x2.Controls.Add(Me.pn5)
        Me.x2.ImageIndex = 1
        Me.x2.Location = New System.Drawing.Point(140, 4)
        Me.x2.Name = "x2"
        Me.x2.Padding = New System.Windows.Forms.Padding(3)
        Me.x2.Size = New System.Drawing.Size(658, 539)
        Me.x2.TabIndex = 1
        Me.x2.Text = "Media"
        '
        'pn7
        '
        Me.pn7.BackColor = System.Drawing.Color.Transparent
        Me.pn7.Controls.Add(Me.btnSource)
        Me.pn7.Location = New System.Drawing.Point(369, 154)
        Me.pn7.Name = "pn7"
        Me.pn7.Size = New System.Drawing.Size(160, 101)
        Me.pn7.TabIndex = 11
        '
        'btnSource
        '
        Me.btnSource.BackColor = System.Drawing.Color.Transparent
        Me.btnSource.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSource.FlatAppearance.BorderSize = 0
        Me.btnSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSource.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSource.Image = CType(resources.GetObject("btnSource.Image"), System.Drawing.Image)
        Me.btnSource.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSource.Location = New System.Drawing.Point(3, 6)
        Me.btnSource.Name = "btnSource"
        Me.btnSource.Size = New System.Drawing.Size(148, 78)
        Me.btnSource.TabIndex = 2
        Me.btnSource.Text = "Source Code"
        Me.btnSource.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSource.UseVisualStyleBackColor = False
        '
        'pn10
        '
        Me.pn10.BackColor = System.Drawing.Color.Transparent
        Me.pn10.Controls.Add(Me.Label1)
        Me.pn10.Controls.Add(Me.btnWholeScreen)
        Me.pn10.Location = New System.Drawing.Point(197, 272)
        Me.pn10.Name = "pn10"
        Me.pn10.Size = New System.Drawing.Size(155, 110)
        Me.pn10.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(115, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ctrl+P"
        '
        'btnWholeScreen
        '
        Me.btnWholeScreen.BackColor = System.Drawing.Color.Transparent
        Me.btnWholeScreen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWholeScreen.FlatAppearance.BorderSize = 0
        Me.btnWholeScreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWholeScreen.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWholeScreen.Image = CType(resources.GetObject("btnWholeScreen.Image"), System.Drawing.Image)
        Me.btnWholeScreen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWholeScreen.Location = New System.Drawing.Point(3, 6)
        Me.btnWholeScreen.Name = "btnWholeScreen"
        Me.btnWholeScreen.Size = New System.Drawing.Size(148, 86)
        Me.btnWholeScreen.TabIndex = 2
        Me.btnWholeScreen.Text = "Capture Whole Screen"
        Me.btnWholeScreen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWholeScreen.UseVisualStyleBackColor = False
        '
        'pn6
        '
        Me.pn6.BackColor = System.Drawing.Color.Transparent
        Me.pn6.Controls.Add(Me.Label5)
        Me.pn6.Controls.Add(Me.btnTextEditor)
        Me.pn6.Location = New System.Drawing.Point(197, 154)
        Me.pn6.Name = "pn6"
        Me.pn6.Size = New System.Drawing.Size(155, 101)
        Me.pn6.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(118, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Atl+E"
        '
        'btnTextEditor
        '
        Me.btnTextEditor.BackColor = System.Drawing.Color.Transparent
        Me.btnTextEditor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTextEditor.FlatAppearance.BorderSize = 0
        Me.btnTextEditor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTextEditor.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextEditor.Image = CType(resources.GetObject("btnTextEditor.Image"), System.Drawing.Image)
        Me.btnTextEditor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTextEditor.Location = New System.Drawing.Point(4, 8)
        Me.btnTextEditor.Name = "btnTextEditor"
        Me.btnTextEditor.Size = New System.Drawing.Size(140, 76)
        Me.btnTextEditor.TabIndex = 2
        Me.btnTextEditor.Text = "Text Editor"
        Me.btnTextEditor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTextEditor.UseVisualStyleBackColor = False
        '
        'pn9
        '
        Me.pn9.BackColor = System.Drawing.Color.Transparent
        Me.pn9.Controls.Add(Me.btnCapturePart)
        Me.pn9.Location = New System.Drawing.Point(21, 272)
        Me.pn9.Name = "pn9"
        Me.pn9.Size = New System.Drawing.Size(157, 110)
        Me.pn9.TabIndex = 8
        '
        'btnCapturePart
        '
        Me.btnCapturePart.BackColor = System.Drawing.Color.Transparent
        Me.btnCapturePart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCapturePart.FlatAppearance.BorderSize = 0
        Me.btnCapturePart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapturePart.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCapturePart.Image = CType(resources.GetObject("btnCapturePart.Image"), System.Drawing.Image)
        Me.btnCapturePart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCapturePart.Location = New System.Drawing.Point(3, 6)
        Me.btnCapturePart.Name = "btnCapturePart"
        Me.btnCapturePart.Size = New System.Drawing.Size(146, 87)
        Me.btnCapturePart.TabIndex = 2
        Me.btnCapturePart.Text = "Capture Part of Screen"
        Me.btnCapturePart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCapturePart.UseVisualStyleBackColor = False
        '
        'pn8
        '
        Me.pn8.BackColor = System.Drawing.Color.Transparent
        Me.pn8.Controls.Add(Me.Label9)
        Me.pn8.Controls.Add(Me.btnCopySelection)
        Me.pn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pn8.Location = New System.Drawing.Point(544, 154)
        Me.pn8.Name = "pn8"
        Me.pn8.Size = New System.Drawing.Size(159, 101)
        Me.pn8.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(114, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 14)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Ctrl+S"
        '
        'btnCopySelection
        '
        Me.btnCopySelection.BackColor = System.Drawing.Color.Transparent
        Me.btnCopySelection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopySelection.FlatAppearance.BorderSize = 0
        Me.btnCopySelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopySelection.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopySelection.Image = CType(resources.GetObject("btnCopySelection.Image"), System.Drawing.Image)
        Me.btnCopySelection.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopySelection.Location = New System.Drawing.Point(3, 6)
        Me.btnCopySelection.Name = "btnCopySelection"
        Me.btnCopySelection.Size = New System.Drawing.Size(152, 75)
        Me.btnCopySelection.TabIndex = 2
        Me.btnCopySelection.Text = "Copy Selection"
        Me.btnCopySelection.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopySelection.UseVisualStyleBackColor = False
        '
        'pn3
        '
        Me.pn3.BackColor = System.Drawing.Color.Transparent
        Me.pn3.Controls.Add(Me.lblShortCut)
        Me.pn3.Controls.Add(Me.btnDual)
        Me.pn3.Location = New System.Drawing.Point(369, 15)
        Me.pn3.Name = "pn3"
        Me.pn3.Size = New System.Drawing.Size(160, 115)
        Me.pn3.TabIndex = 6
        '
        'lblShortCut
        '
        Me.lblShortCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShortCut.AutoSize = True
        Me.lblShortCut.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShortCut.Location = New System.Drawing.Point(96, 95)
        Me.lblShortCut.Name = "lblShortCut"
        Me.lblShortCut.Size = New System.Drawing.Size(61, 14)
        Me.lblShortCut.TabIndex = 3
        Me.lblShortCut.Text = "Ctrl+Alt+Z"
        '
        'btnDual
        '
        Me.btnDual.BackColor = System.Drawing.Color.Transparent
        Me.btnDual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDual.FlatAppearance.BorderSize = 0
        Me.btnDual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDual.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDual.Image = CType(resources.GetObject("btnDual.Image"), System.Drawing.Image)
        Me.btnDual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDual.Location = New System.Drawing.Point(6, 6)
        Me.btnDual.Name = "btnDual"
        Me.btnDual.Size = New System.Drawing.Size(146, 86)
        Me.btnDual.TabIndex = 2
        Me.btnDual.Text = "Dual Mode"
        Me.btnDual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDual.UseVisualStyleBackColor = False
        '
        'pn1
        '
        Me.pn1.BackColor = System.Drawing.Color.Transparent
        Me.pn1.Controls.Add(Me.Label6)
        Me.pn1.Controls.Add(Me.btnTabManager)
        Me.pn1.Location = New System.Drawing.Point(21, 15)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(157, 115)
        Me.pn1.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(114, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 14)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Alt+Q"
        '
        'btnTabManager
        '
        Me.btnTabManager.BackColor = System.Drawing.Color.Transparent
        Me.btnTabManager.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTabManager.FlatAppearance.BorderSize = 0
        Me.btnTabManager.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTabManager.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTabManager.Image = CType(resources.GetObject("btnTabManager.Image"), System.Drawing.Image)
        Me.btnTabManager.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTabManager.Location = New System.Drawing.Point(7, 3)
        Me.btnTabManager.Name = "btnTabManager"
        Me.btnTabManager.Size = New System.Drawing.Size(145, 90)
        Me.btnTabManager.TabIndex = 2
        Me.btnTabManager.Text = "Tab Manager"
        Me.btnTabManager.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTabManager.UseVisualStyleBackColor = False
        '
        'pn4
        '
        Me.pn4.BackColor = System.Drawing.Color.Transparent
        Me.pn4.Controls.Add(Me.btnGroups)
        Me.pn4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pn4.Location = New System.Drawing.Point(544, 18)
        Me.pn4.Name = "pn4"
        Me.pn4.Size = New System.Drawing.Size(155, 112)
        Me.pn4.TabIndex = 5
        '
        'btnGroups
        '
        Me.btnGroups.BackColor = System.Drawing.Color.Transparent
        Me.btnGroups.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGroups.FlatAppearance.BorderSize = 0
        Me.btnGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroups.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroups.ForeColor = System.Drawing.Color.Black
        Me.btnGroups.Image = CType(resources.GetObject("btnGroups.Image"), System.Drawing.Image)
        Me.btnGroups.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGroups.Location = New System.Drawing.Point(3, 6)
        Me.btnGroups.Name = "btnGroups"
        Me.btnGroups.Size = New System.Drawing.Size(145, 83)
        Me.btnGroups.TabIndex = 2
        Me.btnGroups.Text = "Groups"
        Me.btnGroups.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGroups.UseVisualStyleBackColor = False
        '
        'pn2
        '
        Me.pn2.BackColor = System.Drawing.Color.Transparent
        Me.pn2.Controls.Add(Me.Label7)
        Me.pn2.Controls.Add(Me.btnGallery)
        Me.pn2.Location = New System.Drawing.Point(197, 15)
        Me.pn2.Name = "pn2"
        Me.pn2.Size = New System.Drawing.Size(155, 115)
        Me.pn2.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(111, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 14)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Atl+F"
        '
        'btnGallery
        '
        Me.btnGallery.BackColor = System.Drawing.Color.Transparent
        Me.btnGallery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGallery.FlatAppearance.BorderSize = 0
        Me.btnGallery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGallery.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGallery.Image = CType(resources.GetObject("btnGallery.Image"), System.Drawing.Image)
        Me.btnGallery.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGallery.Location = New System.Drawing.Point(8, 6)
        Me.btnGallery.Name = "btnGallery"
        Me.btnGallery.Size = New System.Drawing.Size(137, 86)
        Me.btnGallery.TabIndex = 2
        Me.btnGallery.Text = "Floating Gallery"
        Me.btnGallery.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGallery.UseVisualStyleBackColor = False
        '
        'pn5
        '
        Me.pn5.BackColor = System.Drawing.Color.Transparent
        Me.pn5.Controls.Add(Me.btnBookmarks)
        Me.pn5.Location = New System.Drawing.Point(21, 154)
        Me.pn5.Name = "pn5"
        Me.pn5.Size = New System.Drawing.Size(157, 101)
        Me.pn5.TabIndex = 4
        '
        'btnBookmarks
        '
        Me.btnBookmarks.BackColor = System.Drawing.Color.Transparent
        Me.btnBookmarks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBookmarks.FlatAppearance.BorderSize = 0
        Me.btnBookmarks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBookmarks.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBookmarks.Image = CType(resources.GetObject("btnBookmarks.Image"), System.Drawing.Image)
        Me.btnBookmarks.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBookmarks.Location = New System.Drawing.Point(3, 6)
        Me.btnBookmarks.Name = "btnBookmarks"
        Me.btnBookmarks.Size = New System.Drawing.Size(147, 81)
        Me.btnBookmarks.TabIndex = 2
        Me.btnBookmarks.Text = "Bookmarks"
        Me.btnBookmarks.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBookmarks.UseVisualStyleBackColor = False
        '
        'x3
        '
        Me.x3.AutoScroll = True
        Me.x3.BackColor = System.Drawing.Color.White
        Me.x3.Controls.Add(Me.lblSecurity)
        Me.x3.Controls.Add(Me.lblExtensions)
        Me.x3.Controls.Add(Me.pnSecurity)
        Me.x3.Controls.Add(Me.pntop)
        Me.x3.ImageIndex = 6
        Me.x3.Location = New System.Drawing.Point(140, 4)
        Me.x3.Name = "x3"
        Me.x3.Padding = New System.Windows.Forms.Padding(3)
        Me.x3.Size = New System.Drawing.Size(658, 539)
        Me.x3.TabIndex = 2
        Me.x3.Text = "Extensions"
        '
        'lblSecurity
        '
        Me.lblSecurity.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecurity.Image = CType(resources.GetObject("lblSecurity.Image"), System.Drawing.Image)
        Me.lblSecurity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSecurity.Location = New System.Drawing.Point(253, 455)
        Me.lblSecurity.Name = "lblSecurity"
        Me.lblSecurity.Size = New System.Drawing.Size(137, 25)
        Me.lblSecurity.TabIndex = 25
        Me.lblSecurity.Text = "Security"
        Me.lblSecurity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExtensions
        '
        Me.lblExtensions.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtensions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblExtensions.ImageIndex = 3
        Me.lblExtensions.ImageList = Me.imgList
        Me.lblExtensions.Location = New System.Drawing.Point(243, 14)
        Me.lblExtensions.Name = "lblExtensions"
        Me.lblExtensions.Size = New System.Drawing.Size(134, 25)
        Me.lblExtensions.TabIndex = 24
        Me.lblExtensions.Text = "Extensions"
        Me.lblExtensions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnSecurity
        '
        Me.pnSecurity.AutoScroll = True
        Me.pnSecurity.AutoSize = True
        Me.pnSecurity.Location = New System.Drawing.Point(32, 495)
        Me.pnSecurity.Name = "pnSecurity"
        Me.pnSecurity.Size = New System.Drawing.Size(603, 384)
        Me.pnSecurity.TabIndex = 23
        '
        'pntop
        '
        Me.pntop.BackColor = System.Drawing.Color.Transparent
        Me.pntop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pntop.Controls.Add(Me.cbReadMode)
        Me.pntop.Controls.Add(Me.pbReadMode)
        Me.pntop.Controls.Add(Me.cbShare)
        Me.pntop.Controls.Add(Me.pbShare)
        Me.pntop.Controls.Add(Me.cbTakePic)
        Me.pntop.Controls.Add(Me.pbPic)
        Me.pntop.Controls.Add(Me.cbTabManager)
        Me.pntop.Controls.Add(Me.pbTM)
        Me.pntop.Controls.Add(Me.cbTop5)
        Me.pntop.Controls.Add(Me.pcTop5)
        Me.pntop.Controls.Add(Me.cbPicture)
        Me.pntop.Controls.Add(Me.cbTurnOff)
        Me.pntop.Controls.Add(Me.cbYoutube)
        Me.pntop.Controls.Add(Me.cbTurbo)
        Me.pntop.Controls.Add(Me.pbM)
        Me.pntop.Controls.Add(Me.pbL)
        Me.pntop.Controls.Add(Me.pbY)
        Me.pntop.Controls.Add(Me.pbTurbo)
        Me.pntop.Location = New System.Drawing.Point(26, 46)
        Me.pntop.Name = "pntop"
        Me.pntop.Size = New System.Drawing.Size(596, 387)
        Me.pntop.TabIndex = 22
        '
        'cbReadMode
        '
        Me.cbReadMode.Location = New System.Drawing.Point(4, 356)
        Me.cbReadMode.Name = "cbReadMode"
        Me.cbReadMode.Size = New System.Drawing.Size(121, 17)
        Me.cbReadMode.TabIndex = 34
        Me.cbReadMode.Text = "Document view"
        Me.cbReadMode.UseVisualStyleBackColor = True
        '
        'pbReadMode
        '
        Me.pbReadMode.BackColor = System.Drawing.Color.Transparent
        Me.pbReadMode.Image = CType(resources.GetObject("pbReadMode.Image"), System.Drawing.Image)
        Me.pbReadMode.Location = New System.Drawing.Point(21, 273)
        Me.pbReadMode.Name = "pbReadMode"
        Me.pbReadMode.Size = New System.Drawing.Size(83, 77)
        Me.pbReadMode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbReadMode.TabIndex = 33
        Me.pbReadMode.TabStop = False
        '
        'cbShare
        '
        Me.cbShare.Location = New System.Drawing.Point(440, 239)
        Me.cbShare.Name = "cbShare"
        Me.cbShare.Size = New System.Drawing.Size(121, 17)
        Me.cbShare.TabIndex = 32
        Me.cbShare.Text = "Share Online"
        Me.cbShare.UseVisualStyleBackColor = True
        '
        'pbShare
        '
        Me.pbShare.BackColor = System.Drawing.Color.Transparent
        Me.pbShare.Image = CType(resources.GetObject("pbShare.Image"), System.Drawing.Image)
        Me.pbShare.Location = New System.Drawing.Point(457, 156)
        Me.pbShare.Name = "pbShare"
        Me.pbShare.Size = New System.Drawing.Size(90, 77)
        Me.pbShare.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbShare.TabIndex = 31
        Me.pbShare.TabStop = False
        '
        'cbTakePic
        '
        Me.cbTakePic.Location = New System.Drawing.Point(297, 239)
        Me.cbTakePic.Name = "cbTakePic"
        Me.cbTakePic.Size = New System.Drawing.Size(121, 17)
        Me.cbTakePic.TabIndex = 30
        Me.cbTakePic.Text = "Take pic"
        Me.cbTakePic.UseVisualStyleBackColor = True
        '
        'pbPic
        '
        Me.pbPic.BackColor = System.Drawing.Color.Transparent
        Me.pbPic.Image = CType(resources.GetObject("pbPic.Image"), System.Drawing.Image)
        Me.pbPic.Location = New System.Drawing.Point(312, 156)
        Me.pbPic.Name = "pbPic"
        Me.pbPic.Size = New System.Drawing.Size(90, 77)
        Me.pbPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPic.TabIndex = 29
        Me.pbPic.TabStop = False
        '
        'cbTabManager
        '
        Me.cbTabManager.Location = New System.Drawing.Point(139, 239)
        Me.cbTabManager.Name = "cbTabManager"
        Me.cbTabManager.Size = New System.Drawing.Size(141, 17)
        Me.cbTabManager.TabIndex = 28
        Me.cbTabManager.Text = "Tab Manager"
        Me.cbTabManager.UseVisualStyleBackColor = True
        '
        'pbTM
        '
        Me.pbTM.BackColor = System.Drawing.Color.Transparent
        Me.pbTM.Image = CType(resources.GetObject("pbTM.Image"), System.Drawing.Image)
        Me.pbTM.Location = New System.Drawing.Point(162, 156)
        Me.pbTM.Name = "pbTM"
        Me.pbTM.Size = New System.Drawing.Size(83, 77)
        Me.pbTM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTM.TabIndex = 27
        Me.pbTM.TabStop = False
        '
        'cbTop5
        '
        Me.cbTop5.AutoSize = True
        Me.cbTop5.Location = New System.Drawing.Point(17, 239)
        Me.cbTop5.Name = "cbTop5"
        Me.cbTop5.Size = New System.Drawing.Size(54, 17)
        Me.cbTop5.TabIndex = 26
        Me.cbTop5.Text = "Top 5"
        Me.cbTop5.UseVisualStyleBackColor = True
        '
        'pcTop5
        '
        Me.pcTop5.BackColor = System.Drawing.Color.Transparent
        Me.pcTop5.Image = CType(resources.GetObject("pcTop5.Image"), System.Drawing.Image)
        Me.pcTop5.Location = New System.Drawing.Point(22, 156)
        Me.pcTop5.Name = "pcTop5"
        Me.pcTop5.Size = New System.Drawing.Size(83, 77)
        Me.pcTop5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcTop5.TabIndex = 25
        Me.pcTop5.TabStop = False
        '
        'cbPicture
        '
        Me.cbPicture.Location = New System.Drawing.Point(440, 119)
        Me.cbPicture.Name = "cbPicture"
        Me.cbPicture.Size = New System.Drawing.Size(151, 17)
        Me.cbPicture.TabIndex = 24
        Me.cbPicture.Text = "Picture Search"
        Me.cbPicture.UseVisualStyleBackColor = True
        '
        'cbTurnOff
        '
        Me.cbTurnOff.Location = New System.Drawing.Point(297, 119)
        Me.cbTurnOff.Name = "cbTurnOff"
        Me.cbTurnOff.Size = New System.Drawing.Size(121, 17)
        Me.cbTurnOff.TabIndex = 23
        Me.cbTurnOff.Text = "Turn off"
        Me.cbTurnOff.UseVisualStyleBackColor = True
        '
        'cbYoutube
        '
        Me.cbYoutube.Location = New System.Drawing.Point(130, 121)
        Me.cbYoutube.Name = "cbYoutube"
        Me.cbYoutube.Size = New System.Drawing.Size(161, 17)
        Me.cbYoutube.TabIndex = 22
        Me.cbYoutube.Text = "Video Downloader"
        Me.cbYoutube.UseVisualStyleBackColor = True
        '
        'cbTurbo
        '
        Me.cbTurbo.Location = New System.Drawing.Point(5, 121)
        Me.cbTurbo.Name = "cbTurbo"
        Me.cbTurbo.Size = New System.Drawing.Size(110, 17)
        Me.cbTurbo.TabIndex = 21
        Me.cbTurbo.Text = "Turbo Mode"
        Me.cbTurbo.UseVisualStyleBackColor = True
        '
        'pbM
        '
        Me.pbM.BackColor = System.Drawing.Color.Transparent
        Me.pbM.Image = CType(resources.GetObject("pbM.Image"), System.Drawing.Image)
        Me.pbM.Location = New System.Drawing.Point(457, 36)
        Me.pbM.Name = "pbM"
        Me.pbM.Size = New System.Drawing.Size(90, 77)
        Me.pbM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbM.TabIndex = 20
        Me.pbM.TabStop = False
        '
        'pbL
        '
        Me.pbL.BackColor = System.Drawing.Color.Transparent
        Me.pbL.Image = CType(resources.GetObject("pbL.Image"), System.Drawing.Image)
        Me.pbL.Location = New System.Drawing.Point(312, 36)
        Me.pbL.Name = "pbL"
        Me.pbL.Size = New System.Drawing.Size(90, 77)
        Me.pbL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbL.TabIndex = 18
        Me.pbL.TabStop = False
        '
        'pbY
        '
        Me.pbY.BackColor = System.Drawing.Color.Transparent
        Me.pbY.Image = CType(resources.GetObject("pbY.Image"), System.Drawing.Image)
        Me.pbY.Location = New System.Drawing.Point(162, 36)
        Me.pbY.Name = "pbY"
        Me.pbY.Size = New System.Drawing.Size(84, 77)
        Me.pbY.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbY.TabIndex = 17
        Me.pbY.TabStop = False
        '
        'pbTurbo
        '
        Me.pbTurbo.BackColor = System.Drawing.Color.Transparent
        Me.pbTurbo.Image = CType(resources.GetObject("pbTurbo.Image"), System.Drawing.Image)
        Me.pbTurbo.Location = New System.Drawing.Point(21, 36)
        Me.pbTurbo.Name = "pbTurbo"
        Me.pbTurbo.Size = New System.Drawing.Size(83, 77)
        Me.pbTurbo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTurbo.TabIndex = 16
        Me.pbTurbo.TabStop = False
        '
        'x4
        '
        Me.x4.AutoScroll = True
        Me.x4.BackColor = System.Drawing.Color.White
        Me.x4.ImageIndex = 2
        Me.x4.Location = New System.Drawing.Point(140, 4)
        Me.x4.Name = "x4"
        Me.x4.Padding = New System.Windows.Forms.Padding(3)
        Me.x4.Size = New System.Drawing.Size(658, 539)
        Me.x4.TabIndex = 3
        Me.x4.Text = "Downloads"
        '
        'x6
        '
        Me.x6.AutoScroll = True
        Me.x6.BackColor = System.Drawing.Color.White
        Me.x6.Controls.Add(Me.llForum)
        Me.x6.Controls.Add(Me.lblD)
        Me.x6.Controls.Add(Me.PictureBox13)
        Me.x6.Controls.Add(Me.pbDonate)
        Me.x6.Controls.Add(Me.gbVersion)
        Me.x6.Controls.Add(Me.llDonate)
        Me.x6.Controls.Add(Me.TextBoxDescription)
        Me.x6.Controls.Add(Me.btnSearchNow)
        Me.x6.Controls.Add(Me.gbUpdate)
        Me.x6.ImageIndex = 5
        Me.x6.Location = New System.Drawing.Point(140, 4)
        Me.x6.Name = "x6"
        Me.x6.Padding = New System.Windows.Forms.Padding(3)
        Me.x6.Size = New System.Drawing.Size(658, 539)
        Me.x6.TabIndex = 5
        Me.x6.Text = "About"
        '
        'llForum
        '
        Me.llForum.AutoSize = True
        Me.llForum.BackColor = System.Drawing.Color.Transparent
        Me.llForum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llForum.Location = New System.Drawing.Point(196, 546)
        Me.llForum.Name = "llForum"
        Me.llForum.Size = New System.Drawing.Size(78, 15)
        Me.llForum.TabIndex = 36
        Me.llForum.TabStop = True
        Me.llForum.Text = "Report a bug"
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.Color.Transparent
        Me.lblD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.ForeColor = System.Drawing.Color.DimGray
        Me.lblD.Location = New System.Drawing.Point(6, 289)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(500, 53)
        Me.lblD.TabIndex = 35
        Me.lblD.Text = "If you appreciate all the hard work that we put into creating and developing Pamp" & _
    "a, " & ChrW(13) & ChrW(10) & "please consider giving a small donation"
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(210, 441)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 34
        Me.PictureBox13.TabStop = False
        '
        'pbDonate
        '
        Me.pbDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbDonate.Image = CType(resources.GetObject("pbDonate.Image"), System.Drawing.Image)
        Me.pbDonate.Location = New System.Drawing.Point(131, 358)
        Me.pbDonate.Name = "pbDonate"
        Me.pbDonate.Size = New System.Drawing.Size(245, 77)
        Me.pbDonate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbDonate.TabIndex = 33
        Me.pbDonate.TabStop = False
        '
        'gbVersion
        '
        Me.gbVersion.Controls.Add(Me.lblBellanex)
        Me.gbVersion.Controls.Add(Me.PictureBox4)
        Me.gbVersion.Controls.Add(Me.lblVersion)
        Me.gbVersion.Controls.Add(Me.lblCreator)
        Me.gbVersion.Location = New System.Drawing.Point(52, 24)
        Me.gbVersion.Name = "gbVersion"
        Me.gbVersion.Size = New System.Drawing.Size(399, 106)
        Me.gbVersion.TabIndex = 0
        Me.gbVersion.TabStop = False
        Me.gbVersion.Text = "Version"
        '
        'lblBellanex
        '
        Me.lblBellanex.AutoSize = True
        Me.lblBellanex.Font = New System.Drawing.Font("Segoe UI Semibold", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBellanex.Location = New System.Drawing.Point(107, 16)
        Me.lblBellanex.Name = "lblBellanex"
        Me.lblBellanex.Size = New System.Drawing.Size(131, 40)
        Me.lblBellanex.TabIndex = 7
        Me.lblBellanex.Text = "Bellanex 4"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.bellanexLogo
        Me.PictureBox4.Location = New System.Drawing.Point(20, 22)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(69, 65)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 1
        Me.PictureBox4.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblVersion.Location = New System.Drawing.Point(113, 63)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(97, 15)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Program version:"
        '
        'lblCreator
        '
        Me.lblCreator.AutoSize = True
        Me.lblCreator.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblCreator.Location = New System.Drawing.Point(111, 84)
        Me.lblCreator.Name = "lblCreator"
        Me.lblCreator.Size = New System.Drawing.Size(148, 15)
        Me.lblCreator.TabIndex = 6
        Me.lblCreator.Text = "Created by Jordan P. Vale"
        Me.lblCreator.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llDonate
        '
        Me.llDonate.AutoSize = True
        Me.llDonate.BackColor = System.Drawing.Color.Transparent
        Me.llDonate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llDonate.Location = New System.Drawing.Point(138, 518)
        Me.llDonate.Name = "llDonate"
        Me.llDonate.Size = New System.Drawing.Size(213, 15)
        Me.llDonate.TabIndex = 28
        Me.llDonate.TabStop = True
        Me.llDonate.Text = "Discover what you can do with Bellanex"
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TextBoxDescription.Location = New System.Drawing.Point(93, 575)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxDescription.Size = New System.Drawing.Size(347, 95)
        Me.TextBoxDescription.TabIndex = 30
        Me.TextBoxDescription.Text = resources.GetString("TextBoxDescription.Text")
        '
        'btnSearchNow
        '
        Me.btnSearchNow.Location = New System.Drawing.Point(74, 255)
        Me.btnSearchNow.Name = "btnSearchNow"
        Me.btnSearchNow.Size = New System.Drawing.Size(347, 23)
        Me.btnSearchNow.TabIndex = 5
        Me.btnSearchNow.Text = "Search updates"
        Me.btnSearchNow.UseVisualStyleBackColor = True
        '
        'gbUpdate
        '
        Me.gbUpdate.Controls.Add(Me.rb3)
        Me.gbUpdate.Controls.Add(Me.rb1)
        Me.gbUpdate.Controls.Add(Me.rb2)
        Me.gbUpdate.Location = New System.Drawing.Point(52, 150)
        Me.gbUpdate.Name = "gbUpdate"
        Me.gbUpdate.Size = New System.Drawing.Size(399, 92)
        Me.gbUpdate.TabIndex = 4
        Me.gbUpdate.TabStop = False
        Me.gbUpdate.Text = "Search updates"
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(315, 46)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(54, 17)
        Me.rb3.TabIndex = 3
        Me.rb3.TabStop = True
        Me.rb3.Text = "Never"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(10, 46)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(76, 17)
        Me.rb1.TabIndex = 1
        Me.rb1.TabStop = True
        Me.rb1.Text = "On Startup"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(133, 46)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(89, 17)
        Me.rb2.TabIndex = 2
        Me.rb2.TabStop = True
        Me.rb2.Text = "Once a week"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'frmInternetOption
        '
        Me.ClientSize = New System.Drawing.Size(802, 547)
        Me.Controls.Add(Me.pnMajor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInternetOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.pnMajor.ResumeLayout(False)
        Me.tcSettings.ResumeLayout(False)
        Me.x1.ResumeLayout(False)
        Me.pnTab1.ResumeLayout(False)
        Me.pnTab1.PerformLayout()
        Me.gbLg.ResumeLayout(False)
        Me.gbLg.PerformLayout()
        Me.gbThemes.ResumeLayout(False)
        Me.gbThemes.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSearch.ResumeLayout(False)
        Me.gbSearch.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCleanHistory.ResumeLayout(False)
        Me.gbCleanHistory.PerformLayout()
        Me.gbHomePage.ResumeLayout(False)
        Me.gbHomePage.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.x2.ResumeLayout(False)
        Me.pn7.ResumeLayout(False)
        Me.pn10.ResumeLayout(False)
        Me.pn10.PerformLayout()
        Me.pn6.ResumeLayout(False)
        Me.pn6.PerformLayout()
        Me.pn9.ResumeLayout(False)
        Me.pn8.ResumeLayout(False)
        Me.pn8.PerformLayout()
        Me.pn3.ResumeLayout(False)
        Me.pn3.PerformLayout()
        Me.pn1.ResumeLayout(False)
        Me.pn1.PerformLayout()
        Me.pn4.ResumeLayout(False)
        Me.pn2.ResumeLayout(False)
        Me.pn2.PerformLayout()
        Me.pn5.ResumeLayout(False)
        Me.x3.ResumeLayout(False)
        Me.x3.PerformLayout()
        Me.pntop.ResumeLayout(False)
        Me.pntop.PerformLayout()
        CType(Me.pbReadMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbShare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcTop5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTurbo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.x6.ResumeLayout(False)
        Me.x6.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDonate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVersion.ResumeLayout(False)
        Me.gbVersion.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUpdate.ResumeLayout(False)
        Me.gbUpdate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
