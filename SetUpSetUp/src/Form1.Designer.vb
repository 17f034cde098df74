Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cbxRebootWindows = New System.Windows.Forms.CheckBox
        Me.rbGenNoUninstall = New System.Windows.Forms.RadioButton
        Me.rbGenUninstall = New System.Windows.Forms.RadioButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnGenShowSetup = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnGenBrowseLicense = New System.Windows.Forms.Button
        Me.tbGenLicenseFile = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnGenBrowseSetup = New System.Windows.Forms.Button
        Me.tbGenSetupLocation = New System.Windows.Forms.TextBox
        Me.lbGenSetupLocation = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.btnGenBrowseSetupImage = New System.Windows.Forms.Button
        Me.btnGenBrowseLogo = New System.Windows.Forms.Button
        Me.btnGenBrowseBG = New System.Windows.Forms.Button
        Me.tbGenBgmFile = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbGenSetupMessage = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.tbGenSetupImage = New System.Windows.Forms.TextBox
        Me.LabelSetupImage = New System.Windows.Forms.Label
        Me.tbGenLogoImage = New System.Windows.Forms.TextBox
        Me.lbGenLogoFile = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbGenEdition = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbGenVersion = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbGenProduct = New System.Windows.Forms.TextBox
        Me.lbGenProduct = New System.Windows.Forms.Label
        Me.tbGenCompany = New System.Windows.Forms.TextBox
        Me.lbGenCompany = New System.Windows.Forms.Label
        Me.LabelTab1Help = New System.Windows.Forms.Label
        Me.tabRegistry = New System.Windows.Forms.TabPage
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabelTab3Help = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lvRegEntries = New System.Windows.Forms.ListView
        Me.lvColumnRoot = New System.Windows.Forms.ColumnHeader
        Me.lvColumnKey = New System.Windows.Forms.ColumnHeader
        Me.lvColumnName = New System.Windows.Forms.ColumnHeader
        Me.lvColumnValueType = New System.Windows.Forms.ColumnHeader
        Me.lvColumnValue = New System.Windows.Forms.ColumnHeader
        Me.btnRegRemove = New System.Windows.Forms.Button
        Me.btnRegModify = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnRegDiscard = New System.Windows.Forms.Button
        Me.btnRegReplace = New System.Windows.Forms.Button
        Me.btnRegAdd = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnRegSoftware = New System.Windows.Forms.Button
        Me.btnRegSeparator = New System.Windows.Forms.Button
        Me.btnRegUserInstallDirectory = New System.Windows.Forms.Button
        Me.btnRegEdition = New System.Windows.Forms.Button
        Me.btnRegVersion = New System.Windows.Forms.Button
        Me.btnRegProduct = New System.Windows.Forms.Button
        Me.btnRegCompany = New System.Windows.Forms.Button
        Me.tbRegValue = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbRegIntegerType = New System.Windows.Forms.RadioButton
        Me.rbRegStringType = New System.Windows.Forms.RadioButton
        Me.tbRegName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbRegKey = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.combRegRoot = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnRegImport = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabFiles = New System.Windows.Forms.TabPage
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.cbFilPause = New System.Windows.Forms.CheckBox
        Me.Label1Tab2Help2 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.lvInstallFiles = New System.Windows.Forms.ListView
        Me.lvFiColFilePath = New System.Windows.Forms.ColumnHeader
        Me.lvFiColDeskTop = New System.Windows.Forms.ColumnHeader
        Me.lvFiColStartMenu = New System.Windows.Forms.ColumnHeader
        Me.lvFiColWinService = New System.Windows.Forms.ColumnHeader
        Me.lvFiColRegAsm = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.ctxMenuPlaceOnDesktop = New System.Windows.Forms.MenuItem
        Me.ctxMenuAddToStartMenu = New System.Windows.Forms.MenuItem
        Me.ctxMenuWindowService = New System.Windows.Forms.MenuItem
        Me.ctxMenuCOMplus = New System.Windows.Forms.MenuItem
        Me.ctxMenuClearMarks = New System.Windows.Forms.MenuItem
        Me.ctxMenuMainApplication = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnFilCreateStagingFolder = New System.Windows.Forms.Button
        Me.tbFilStagingFolder = New System.Windows.Forms.TextBox
        Me.tvInstallFiles = New System.Windows.Forms.TreeView
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenGeneralTab = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenFileTab = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenRegistryTab = New System.Windows.Forms.MenuItem
        Me.mnuFileGenerateManifest = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuProductRegistration = New System.Windows.Forms.MenuItem
        Me.mnuRegEnterLicense = New System.Windows.Forms.MenuItem
        Me.mnuRegViewLicense = New System.Windows.Forms.MenuItem
        Me.mnuBuyLicense = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabGeneral.SuspendLayout()
        Me.tabRegistry.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabFiles.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(662, 580)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Continue"
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(830, 580)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancel"
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.PictureBox1)
        Me.tabGeneral.Controls.Add(Me.cbxRebootWindows)
        Me.tabGeneral.Controls.Add(Me.rbGenNoUninstall)
        Me.tabGeneral.Controls.Add(Me.rbGenUninstall)
        Me.tabGeneral.Controls.Add(Me.Label21)
        Me.tabGeneral.Controls.Add(Me.LinkLabel1)
        Me.tabGeneral.Controls.Add(Me.Label2)
        Me.tabGeneral.Controls.Add(Me.btnGenShowSetup)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.btnGenBrowseLicense)
        Me.tabGeneral.Controls.Add(Me.tbGenLicenseFile)
        Me.tabGeneral.Controls.Add(Me.Label14)
        Me.tabGeneral.Controls.Add(Me.btnGenBrowseSetup)
        Me.tabGeneral.Controls.Add(Me.tbGenSetupLocation)
        Me.tabGeneral.Controls.Add(Me.lbGenSetupLocation)
        Me.tabGeneral.Controls.Add(Me.Label17)
        Me.tabGeneral.Controls.Add(Me.btnGenBrowseSetupImage)
        Me.tabGeneral.Controls.Add(Me.btnGenBrowseLogo)
        Me.tabGeneral.Controls.Add(Me.btnGenBrowseBG)
        Me.tabGeneral.Controls.Add(Me.tbGenBgmFile)
        Me.tabGeneral.Controls.Add(Me.Label16)
        Me.tabGeneral.Controls.Add(Me.tbGenSetupMessage)
        Me.tabGeneral.Controls.Add(Me.Label15)
        Me.tabGeneral.Controls.Add(Me.tbGenSetupImage)
        Me.tabGeneral.Controls.Add(Me.LabelSetupImage)
        Me.tabGeneral.Controls.Add(Me.tbGenLogoImage)
        Me.tabGeneral.Controls.Add(Me.lbGenLogoFile)
        Me.tabGeneral.Controls.Add(Me.Label5)
        Me.tabGeneral.Controls.Add(Me.tbGenEdition)
        Me.tabGeneral.Controls.Add(Me.Label4)
        Me.tabGeneral.Controls.Add(Me.tbGenVersion)
        Me.tabGeneral.Controls.Add(Me.Label3)
        Me.tabGeneral.Controls.Add(Me.tbGenProduct)
        Me.tabGeneral.Controls.Add(Me.lbGenProduct)
        Me.tabGeneral.Controls.Add(Me.tbGenCompany)
        Me.tabGeneral.Controls.Add(Me.lbGenCompany)
        Me.tabGeneral.Controls.Add(Me.LabelTab1Help)
        Me.tabGeneral.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabGeneral.Location = New System.Drawing.Point(4, 26)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(961, 532)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "Setup Configuration"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(32, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 64)
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        '
        'cbxRebootWindows
        '
        Me.cbxRebootWindows.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbxRebootWindows.Location = New System.Drawing.Point(232, 232)
        Me.cbxRebootWindows.Name = "cbxRebootWindows"
        Me.cbxRebootWindows.Size = New System.Drawing.Size(296, 24)
        Me.cbxRebootWindows.TabIndex = 5
        Me.cbxRebootWindows.Text = "Restart Windows after the installation"
        '
        'rbGenNoUninstall
        '
        Me.rbGenNoUninstall.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbGenNoUninstall.Location = New System.Drawing.Point(424, 292)
        Me.rbGenNoUninstall.Name = "rbGenNoUninstall"
        Me.rbGenNoUninstall.Size = New System.Drawing.Size(168, 16)
        Me.rbGenNoUninstall.TabIndex = 101
        Me.rbGenNoUninstall.Text = "Do not include"
        '
        'rbGenUninstall
        '
        Me.rbGenUninstall.Checked = True
        Me.rbGenUninstall.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbGenUninstall.Location = New System.Drawing.Point(288, 292)
        Me.rbGenUninstall.Name = "rbGenUninstall"
        Me.rbGenUninstall.Size = New System.Drawing.Size(96, 16)
        Me.rbGenUninstall.TabIndex = 100
        Me.rbGenUninstall.TabStop = True
        Me.rbGenUninstall.Text = "Include"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial Black", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(267, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(416, 23)
        Me.Label21.TabIndex = 99
        Me.Label21.Text = "Setup Director"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(287, 64)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(376, 23)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Read me first"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 288)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 23)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Uninstall Program:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGenShowSetup
        '
        Me.btnGenShowSetup.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGenShowSetup.ForeColor = System.Drawing.Color.Blue
        Me.btnGenShowSetup.Location = New System.Drawing.Point(736, 40)
        Me.btnGenShowSetup.Name = "btnGenShowSetup"
        Me.btnGenShowSetup.Size = New System.Drawing.Size(160, 48)
        Me.btnGenShowSetup.TabIndex = 14
        Me.btnGenShowSetup.Text = "Click me anytime to see the Setup dialog"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(632, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "* Required fields."
        '
        'btnGenBrowseLicense
        '
        Me.btnGenBrowseLicense.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGenBrowseLicense.Location = New System.Drawing.Point(784, 456)
        Me.btnGenBrowseLicense.Name = "btnGenBrowseLicense"
        Me.btnGenBrowseLicense.TabIndex = 11
        Me.btnGenBrowseLicense.Text = "Browse"
        '
        'tbGenLicenseFile
        '
        Me.tbGenLicenseFile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenLicenseFile.Location = New System.Drawing.Point(232, 456)
        Me.tbGenLicenseFile.Name = "tbGenLicenseFile"
        Me.tbGenLicenseFile.ReadOnly = True
        Me.tbGenLicenseFile.Size = New System.Drawing.Size(552, 22)
        Me.tbGenLicenseFile.TabIndex = 99
        Me.tbGenLicenseFile.Text = ""
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(40, 456)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 23)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "License Agreement file:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGenBrowseSetup
        '
        Me.btnGenBrowseSetup.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGenBrowseSetup.Location = New System.Drawing.Point(784, 264)
        Me.btnGenBrowseSetup.Name = "btnGenBrowseSetup"
        Me.btnGenBrowseSetup.TabIndex = 5
        Me.btnGenBrowseSetup.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGenBrowseSetup, "Specify location of custom built Setup.")
        '
        'tbGenSetupLocation
        '
        Me.tbGenSetupLocation.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenSetupLocation.Location = New System.Drawing.Point(232, 264)
        Me.tbGenSetupLocation.Name = "tbGenSetupLocation"
        Me.tbGenSetupLocation.ReadOnly = True
        Me.tbGenSetupLocation.Size = New System.Drawing.Size(552, 22)
        Me.tbGenSetupLocation.TabIndex = 99
        Me.tbGenSetupLocation.Text = ""
        Me.ToolTip1.SetToolTip(Me.tbGenSetupLocation, "The location of Setup.exe. No need to change the default location unless you buil" & _
                "t customized version somewhere else.")
        '
        'lbGenSetupLocation
        '
        Me.lbGenSetupLocation.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbGenSetupLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbGenSetupLocation.Location = New System.Drawing.Point(32, 264)
        Me.lbGenSetupLocation.Name = "lbGenSetupLocation"
        Me.lbGenSetupLocation.Size = New System.Drawing.Size(192, 23)
        Me.lbGenSetupLocation.TabIndex = 99
        Me.lbGenSetupLocation.Text = "Setup Program location:"
        Me.lbGenSetupLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(32, 232)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(136, 23)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Setup Diallog"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGenBrowseSetupImage
        '
        Me.btnGenBrowseSetupImage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGenBrowseSetupImage.Location = New System.Drawing.Point(784, 360)
        Me.btnGenBrowseSetupImage.Name = "btnGenBrowseSetupImage"
        Me.btnGenBrowseSetupImage.TabIndex = 9
        Me.btnGenBrowseSetupImage.Text = "Browse"
        '
        'btnGenBrowseLogo
        '
        Me.btnGenBrowseLogo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGenBrowseLogo.Location = New System.Drawing.Point(784, 336)
        Me.btnGenBrowseLogo.Name = "btnGenBrowseLogo"
        Me.btnGenBrowseLogo.TabIndex = 8
        Me.btnGenBrowseLogo.Text = "Browse"
        '
        'btnGenBrowseBG
        '
        Me.btnGenBrowseBG.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGenBrowseBG.Location = New System.Drawing.Point(784, 312)
        Me.btnGenBrowseBG.Name = "btnGenBrowseBG"
        Me.btnGenBrowseBG.TabIndex = 7
        Me.btnGenBrowseBG.Text = "Browse"
        '
        'tbGenBgmFile
        '
        Me.tbGenBgmFile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenBgmFile.Location = New System.Drawing.Point(232, 312)
        Me.tbGenBgmFile.Name = "tbGenBgmFile"
        Me.tbGenBgmFile.ReadOnly = True
        Me.tbGenBgmFile.Size = New System.Drawing.Size(552, 22)
        Me.tbGenBgmFile.TabIndex = 99
        Me.tbGenBgmFile.Text = ""
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(64, 312)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(160, 23)
        Me.Label16.TabIndex = 99
        Me.Label16.Text = "Background image file:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGenSetupMessage
        '
        Me.tbGenSetupMessage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenSetupMessage.Location = New System.Drawing.Point(232, 384)
        Me.tbGenSetupMessage.Multiline = True
        Me.tbGenSetupMessage.Name = "tbGenSetupMessage"
        Me.tbGenSetupMessage.Size = New System.Drawing.Size(552, 72)
        Me.tbGenSetupMessage.TabIndex = 10
        Me.tbGenSetupMessage.Text = ""
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(112, 408)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 23)
        Me.Label15.TabIndex = 99
        Me.Label15.Text = "Setup message:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGenSetupImage
        '
        Me.tbGenSetupImage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenSetupImage.Location = New System.Drawing.Point(232, 360)
        Me.tbGenSetupImage.Name = "tbGenSetupImage"
        Me.tbGenSetupImage.ReadOnly = True
        Me.tbGenSetupImage.Size = New System.Drawing.Size(552, 22)
        Me.tbGenSetupImage.TabIndex = 99
        Me.tbGenSetupImage.Text = ""
        '
        'LabelSetupImage
        '
        Me.LabelSetupImage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSetupImage.Location = New System.Drawing.Point(112, 360)
        Me.LabelSetupImage.Name = "LabelSetupImage"
        Me.LabelSetupImage.Size = New System.Drawing.Size(112, 23)
        Me.LabelSetupImage.TabIndex = 99
        Me.LabelSetupImage.Text = "Setup image file:"
        Me.LabelSetupImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGenLogoImage
        '
        Me.tbGenLogoImage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenLogoImage.Location = New System.Drawing.Point(232, 336)
        Me.tbGenLogoImage.Name = "tbGenLogoImage"
        Me.tbGenLogoImage.ReadOnly = True
        Me.tbGenLogoImage.Size = New System.Drawing.Size(552, 22)
        Me.tbGenLogoImage.TabIndex = 99
        Me.tbGenLogoImage.Text = ""
        '
        'lbGenLogoFile
        '
        Me.lbGenLogoFile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbGenLogoFile.Location = New System.Drawing.Point(112, 336)
        Me.lbGenLogoFile.Name = "lbGenLogoFile"
        Me.lbGenLogoFile.Size = New System.Drawing.Size(112, 23)
        Me.lbGenLogoFile.TabIndex = 99
        Me.lbGenLogoFile.Text = "Logo image file:"
        Me.lbGenLogoFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(32, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 23)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Product Information"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbGenEdition
        '
        Me.tbGenEdition.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenEdition.Location = New System.Drawing.Point(232, 192)
        Me.tbGenEdition.Name = "tbGenEdition"
        Me.tbGenEdition.Size = New System.Drawing.Size(384, 22)
        Me.tbGenEdition.TabIndex = 4
        Me.tbGenEdition.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(56, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 23)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Product Edition:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGenVersion
        '
        Me.tbGenVersion.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenVersion.Location = New System.Drawing.Point(232, 168)
        Me.tbGenVersion.Name = "tbGenVersion"
        Me.tbGenVersion.Size = New System.Drawing.Size(384, 22)
        Me.tbGenVersion.TabIndex = 3
        Me.tbGenVersion.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(48, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 23)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Version Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGenProduct
        '
        Me.tbGenProduct.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenProduct.Location = New System.Drawing.Point(232, 144)
        Me.tbGenProduct.Name = "tbGenProduct"
        Me.tbGenProduct.Size = New System.Drawing.Size(384, 22)
        Me.tbGenProduct.TabIndex = 2
        Me.tbGenProduct.Text = ""
        '
        'lbGenProduct
        '
        Me.lbGenProduct.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbGenProduct.ForeColor = System.Drawing.Color.Red
        Me.lbGenProduct.Location = New System.Drawing.Point(64, 144)
        Me.lbGenProduct.Name = "lbGenProduct"
        Me.lbGenProduct.Size = New System.Drawing.Size(152, 23)
        Me.lbGenProduct.TabIndex = 99
        Me.lbGenProduct.Text = "Product Name:"
        Me.lbGenProduct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGenCompany
        '
        Me.tbGenCompany.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbGenCompany.Location = New System.Drawing.Point(232, 120)
        Me.tbGenCompany.Name = "tbGenCompany"
        Me.tbGenCompany.Size = New System.Drawing.Size(384, 22)
        Me.tbGenCompany.TabIndex = 1
        Me.tbGenCompany.Text = ""
        '
        'lbGenCompany
        '
        Me.lbGenCompany.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbGenCompany.ForeColor = System.Drawing.Color.Red
        Me.lbGenCompany.Location = New System.Drawing.Point(16, 120)
        Me.lbGenCompany.Name = "lbGenCompany"
        Me.lbGenCompany.Size = New System.Drawing.Size(208, 23)
        Me.lbGenCompany.TabIndex = 99
        Me.lbGenCompany.Text = "Company or Product Suite:"
        Me.lbGenCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTab1Help
        '
        Me.LabelTab1Help.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LabelTab1Help.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTab1Help.ForeColor = System.Drawing.Color.DarkCyan
        Me.LabelTab1Help.Location = New System.Drawing.Point(53, 488)
        Me.LabelTab1Help.Name = "LabelTab1Help"
        Me.LabelTab1Help.Size = New System.Drawing.Size(880, 32)
        Me.LabelTab1Help.TabIndex = 99
        Me.LabelTab1Help.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabRegistry
        '
        Me.tabRegistry.Controls.Add(Me.Splitter1)
        Me.tabRegistry.Controls.Add(Me.Panel3)
        Me.tabRegistry.Controls.Add(Me.Panel2)
        Me.tabRegistry.Controls.Add(Me.Panel1)
        Me.tabRegistry.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabRegistry.Location = New System.Drawing.Point(4, 26)
        Me.tabRegistry.Name = "tabRegistry"
        Me.tabRegistry.Size = New System.Drawing.Size(961, 532)
        Me.tabRegistry.TabIndex = 1
        Me.tabRegistry.Text = "Registry Setup"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(352, 32)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 500)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LabelTab3Help)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lvRegEntries)
        Me.Panel3.Controls.Add(Me.btnRegRemove)
        Me.Panel3.Controls.Add(Me.btnRegModify)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(352, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(609, 500)
        Me.Panel3.TabIndex = 3
        '
        'LabelTab3Help
        '
        Me.LabelTab3Help.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LabelTab3Help.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTab3Help.ForeColor = System.Drawing.Color.DarkCyan
        Me.LabelTab3Help.Location = New System.Drawing.Point(15, 440)
        Me.LabelTab3Help.Name = "LabelTab3Help"
        Me.LabelTab3Help.Size = New System.Drawing.Size(576, 56)
        Me.LabelTab3Help.TabIndex = 12
        Me.LabelTab3Help.Text = "You can import entries from .REG files, which you exported from REGISTRY in the p" & _
            "ast, or you can create a new entry from scratch."
        Me.LabelTab3Help.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(205, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(200, 23)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Registry Entries"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvRegEntries
        '
        Me.lvRegEntries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRegEntries.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvColumnRoot, Me.lvColumnKey, Me.lvColumnName, Me.lvColumnValueType, Me.lvColumnValue})
        Me.lvRegEntries.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvRegEntries.FullRowSelect = True
        Me.lvRegEntries.GridLines = True
        Me.lvRegEntries.Location = New System.Drawing.Point(0, 32)
        Me.lvRegEntries.MultiSelect = False
        Me.lvRegEntries.Name = "lvRegEntries"
        Me.lvRegEntries.Size = New System.Drawing.Size(614, 368)
        Me.lvRegEntries.TabIndex = 9
        Me.lvRegEntries.View = System.Windows.Forms.View.Details
        '
        'lvColumnRoot
        '
        Me.lvColumnRoot.Text = "Root Key"
        Me.lvColumnRoot.Width = 138
        '
        'lvColumnKey
        '
        Me.lvColumnKey.Text = "Sub Keys"
        Me.lvColumnKey.Width = 170
        '
        'lvColumnName
        '
        Me.lvColumnName.Text = "Name"
        '
        'lvColumnValueType
        '
        Me.lvColumnValueType.Text = "S/I"
        Me.lvColumnValueType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvColumnValueType.Width = 36
        '
        'lvColumnValue
        '
        Me.lvColumnValue.Text = "Value"
        Me.lvColumnValue.Width = 200
        '
        'btnRegRemove
        '
        Me.btnRegRemove.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRegRemove.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegRemove.Location = New System.Drawing.Point(335, 408)
        Me.btnRegRemove.Name = "btnRegRemove"
        Me.btnRegRemove.Size = New System.Drawing.Size(75, 24)
        Me.btnRegRemove.TabIndex = 8
        Me.btnRegRemove.Text = "Remove"
        '
        'btnRegModify
        '
        Me.btnRegModify.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRegModify.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegModify.Location = New System.Drawing.Point(208, 408)
        Me.btnRegModify.Name = "btnRegModify"
        Me.btnRegModify.Size = New System.Drawing.Size(75, 24)
        Me.btnRegModify.TabIndex = 7
        Me.btnRegModify.Text = "Modify"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.btnRegDiscard)
        Me.Panel2.Controls.Add(Me.btnRegReplace)
        Me.Panel2.Controls.Add(Me.btnRegAdd)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(352, 500)
        Me.Panel2.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(64, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(200, 23)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Registry Editor"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRegDiscard
        '
        Me.btnRegDiscard.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRegDiscard.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegDiscard.Location = New System.Drawing.Point(200, 432)
        Me.btnRegDiscard.Name = "btnRegDiscard"
        Me.btnRegDiscard.Size = New System.Drawing.Size(128, 23)
        Me.btnRegDiscard.TabIndex = 6
        Me.btnRegDiscard.Text = "Discard and clear above"
        '
        'btnRegReplace
        '
        Me.btnRegReplace.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRegReplace.Enabled = False
        Me.btnRegReplace.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegReplace.Location = New System.Drawing.Point(24, 464)
        Me.btnRegReplace.Name = "btnRegReplace"
        Me.btnRegReplace.Size = New System.Drawing.Size(304, 23)
        Me.btnRegReplace.TabIndex = 5
        Me.btnRegReplace.Text = "Replace hi-lighted list item with above"
        '
        'btnRegAdd
        '
        Me.btnRegAdd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRegAdd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegAdd.Location = New System.Drawing.Point(24, 432)
        Me.btnRegAdd.Name = "btnRegAdd"
        Me.btnRegAdd.Size = New System.Drawing.Size(160, 23)
        Me.btnRegAdd.TabIndex = 4
        Me.btnRegAdd.Text = "Add above to the List"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.tbRegValue)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.tbRegName)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.tbRegKey)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.combRegRoot)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(352, 344)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Create a new key"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.Controls.Add(Me.btnRegSoftware)
        Me.GroupBox4.Controls.Add(Me.btnRegSeparator)
        Me.GroupBox4.Controls.Add(Me.btnRegUserInstallDirectory)
        Me.GroupBox4.Controls.Add(Me.btnRegEdition)
        Me.GroupBox4.Controls.Add(Me.btnRegVersion)
        Me.GroupBox4.Controls.Add(Me.btnRegProduct)
        Me.GroupBox4.Controls.Add(Me.btnRegCompany)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 219)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(336, 120)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Append OR Replace highlighted with:"
        '
        'btnRegSoftware
        '
        Me.btnRegSoftware.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegSoftware.Location = New System.Drawing.Point(40, 56)
        Me.btnRegSoftware.Name = "btnRegSoftware"
        Me.btnRegSoftware.Size = New System.Drawing.Size(104, 23)
        Me.btnRegSoftware.TabIndex = 6
        Me.btnRegSoftware.Text = """Software"""
        '
        'btnRegSeparator
        '
        Me.btnRegSeparator.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegSeparator.Location = New System.Drawing.Point(184, 56)
        Me.btnRegSeparator.Name = "btnRegSeparator"
        Me.btnRegSeparator.Size = New System.Drawing.Size(104, 23)
        Me.btnRegSeparator.TabIndex = 5
        Me.btnRegSeparator.Text = "Separator"
        '
        'btnRegUserInstallDirectory
        '
        Me.btnRegUserInstallDirectory.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegUserInstallDirectory.Location = New System.Drawing.Point(40, 88)
        Me.btnRegUserInstallDirectory.Name = "btnRegUserInstallDirectory"
        Me.btnRegUserInstallDirectory.Size = New System.Drawing.Size(248, 23)
        Me.btnRegUserInstallDirectory.TabIndex = 4
        Me.btnRegUserInstallDirectory.Text = "'User Install Folder'"
        '
        'btnRegEdition
        '
        Me.btnRegEdition.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegEdition.Location = New System.Drawing.Point(248, 24)
        Me.btnRegEdition.Name = "btnRegEdition"
        Me.btnRegEdition.TabIndex = 3
        Me.btnRegEdition.Text = "Edition"
        '
        'btnRegVersion
        '
        Me.btnRegVersion.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegVersion.Location = New System.Drawing.Point(168, 24)
        Me.btnRegVersion.Name = "btnRegVersion"
        Me.btnRegVersion.TabIndex = 2
        Me.btnRegVersion.Text = "Version"
        '
        'btnRegProduct
        '
        Me.btnRegProduct.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegProduct.Location = New System.Drawing.Point(88, 24)
        Me.btnRegProduct.Name = "btnRegProduct"
        Me.btnRegProduct.TabIndex = 1
        Me.btnRegProduct.Text = "Product"
        '
        'btnRegCompany
        '
        Me.btnRegCompany.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegCompany.Location = New System.Drawing.Point(8, 24)
        Me.btnRegCompany.Name = "btnRegCompany"
        Me.btnRegCompany.TabIndex = 0
        Me.btnRegCompany.Text = "Company"
        '
        'tbRegValue
        '
        Me.tbRegValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegValue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbRegValue.Location = New System.Drawing.Point(48, 179)
        Me.tbRegValue.Name = "tbRegValue"
        Me.tbRegValue.Size = New System.Drawing.Size(296, 22)
        Me.tbRegValue.TabIndex = 11
        Me.tbRegValue.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 20)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Value:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.rbRegIntegerType)
        Me.GroupBox3.Controls.Add(Me.rbRegStringType)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(184, 91)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 80)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Value type:"
        '
        'rbRegIntegerType
        '
        Me.rbRegIntegerType.Location = New System.Drawing.Point(8, 40)
        Me.rbRegIntegerType.Name = "rbRegIntegerType"
        Me.rbRegIntegerType.Size = New System.Drawing.Size(144, 24)
        Me.rbRegIntegerType.TabIndex = 1
        Me.rbRegIntegerType.Text = "Integer(D-WORD)"
        '
        'rbRegStringType
        '
        Me.rbRegStringType.Checked = True
        Me.rbRegStringType.Location = New System.Drawing.Point(8, 16)
        Me.rbRegStringType.Name = "rbRegStringType"
        Me.rbRegStringType.Size = New System.Drawing.Size(80, 24)
        Me.rbRegStringType.TabIndex = 0
        Me.rbRegStringType.TabStop = True
        Me.rbRegStringType.Text = "String"
        '
        'tbRegName
        '
        Me.tbRegName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbRegName.Location = New System.Drawing.Point(48, 115)
        Me.tbRegName.Name = "tbRegName"
        Me.tbRegName.Size = New System.Drawing.Size(128, 22)
        Me.tbRegName.TabIndex = 8
        Me.tbRegName.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 20)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Name:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbRegKey
        '
        Me.tbRegKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbRegKey.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbRegKey.Location = New System.Drawing.Point(48, 67)
        Me.tbRegKey.Name = "tbRegKey"
        Me.tbRegKey.Size = New System.Drawing.Size(296, 22)
        Me.tbRegKey.TabIndex = 4
        Me.tbRegKey.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Key:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 20)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Root:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'combRegRoot
        '
        Me.combRegRoot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.combRegRoot.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.combRegRoot.Items.AddRange(New Object() {"HKEY_CLASSES_ROOT", "HKEY_CURRENT_USER", "HKEY_LOCAL_MACHINE", "HKEY_USERS", "HKEY_CURRENT_CONFIG"})
        Me.combRegRoot.Location = New System.Drawing.Point(48, 27)
        Me.combRegRoot.Name = "combRegRoot"
        Me.combRegRoot.Size = New System.Drawing.Size(296, 22)
        Me.combRegRoot.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.btnRegImport)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 48)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Use .REG files exported from Registry"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(8, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(272, 22)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = ""
        '
        'btnRegImport
        '
        Me.btnRegImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegImport.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegImport.Location = New System.Drawing.Point(280, 19)
        Me.btnRegImport.Name = "btnRegImport"
        Me.btnRegImport.Size = New System.Drawing.Size(64, 23)
        Me.btnRegImport.TabIndex = 1
        Me.btnRegImport.Text = "Browse"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(961, 32)
        Me.Panel1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(283, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(384, 23)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Registry Setting on the target Machine"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabGeneral)
        Me.TabControl1.Controls.Add(Me.tabFiles)
        Me.TabControl1.Controls.Add(Me.tabRegistry)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(51, 22)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(969, 562)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tabFiles
        '
        Me.tabFiles.Controls.Add(Me.Splitter2)
        Me.tabFiles.Controls.Add(Me.Panel5)
        Me.tabFiles.Controls.Add(Me.Panel4)
        Me.tabFiles.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabFiles.Location = New System.Drawing.Point(4, 26)
        Me.tabFiles.Name = "tabFiles"
        Me.tabFiles.Size = New System.Drawing.Size(961, 532)
        Me.tabFiles.TabIndex = 2
        Me.tabFiles.Text = "Install Components"
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(272, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 532)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.cbFilPause)
        Me.Panel5.Controls.Add(Me.Label1Tab2Help2)
        Me.Panel5.Controls.Add(Me.Button8)
        Me.Panel5.Controls.Add(Me.Button6)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.lvInstallFiles)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(272, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(689, 532)
        Me.Panel5.TabIndex = 2
        '
        'cbFilPause
        '
        Me.cbFilPause.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbFilPause.Location = New System.Drawing.Point(448, 32)
        Me.cbFilPause.Name = "cbFilPause"
        Me.cbFilPause.Size = New System.Drawing.Size(224, 16)
        Me.cbFilPause.TabIndex = 14
        Me.cbFilPause.Text = "'Pause' at the end of batch job."
        Me.ToolTip1.SetToolTip(Me.cbFilPause, "Checking this will make the setup batch job to pause. Useful while testing.")
        '
        'Label1Tab2Help2
        '
        Me.Label1Tab2Help2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1Tab2Help2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1Tab2Help2.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label1Tab2Help2.Location = New System.Drawing.Point(21, 488)
        Me.Label1Tab2Help2.Name = "Label1Tab2Help2"
        Me.Label1Tab2Help2.Size = New System.Drawing.Size(657, 40)
        Me.Label1Tab2Help2.TabIndex = 13
        Me.Label1Tab2Help2.Text = "Select the components you want place short-cuts on the user's desk top, Then clic" & _
            "k 'Create Desktop Icon'. Do the same for the 'Start Menu' items, 'Windows Servic" & _
            "es', and COM+ components."
        Me.Label1Tab2Help2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8.Location = New System.Drawing.Point(315, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(128, 23)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Windows Service"
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(595, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(88, 23)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "Clear Marks"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(451, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(136, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Register as COM+"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(171, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(136, 23)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Add to Start menu"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(43, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Create Desktop Icon"
        '
        'lvInstallFiles
        '
        Me.lvInstallFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvInstallFiles.CheckBoxes = True
        Me.lvInstallFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvFiColFilePath, Me.lvFiColDeskTop, Me.lvFiColStartMenu, Me.lvFiColWinService, Me.lvFiColRegAsm})
        Me.lvInstallFiles.ContextMenu = Me.ContextMenu1
        Me.lvInstallFiles.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvInstallFiles.FullRowSelect = True
        Me.lvInstallFiles.GridLines = True
        Me.lvInstallFiles.Location = New System.Drawing.Point(0, 56)
        Me.lvInstallFiles.Name = "lvInstallFiles"
        Me.lvInstallFiles.Size = New System.Drawing.Size(691, 424)
        Me.lvInstallFiles.SmallImageList = Me.ImageList1
        Me.lvInstallFiles.TabIndex = 0
        Me.lvInstallFiles.View = System.Windows.Forms.View.Details
        '
        'lvFiColFilePath
        '
        Me.lvFiColFilePath.Text = "Components List - File Path"
        Me.lvFiColFilePath.Width = 353
        '
        'lvFiColDeskTop
        '
        Me.lvFiColDeskTop.Text = "Desktop"
        Me.lvFiColDeskTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvFiColDeskTop.Width = 71
        '
        'lvFiColStartMenu
        '
        Me.lvFiColStartMenu.Text = "Start Menu"
        Me.lvFiColStartMenu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvFiColStartMenu.Width = 89
        '
        'lvFiColWinService
        '
        Me.lvFiColWinService.Text = "Win Service"
        Me.lvFiColWinService.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvFiColWinService.Width = 93
        '
        'lvFiColRegAsm
        '
        Me.lvFiColRegAsm.Text = "RegAsm"
        Me.lvFiColRegAsm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvFiColRegAsm.Width = 70
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxMenuPlaceOnDesktop, Me.ctxMenuAddToStartMenu, Me.ctxMenuWindowService, Me.ctxMenuCOMplus, Me.ctxMenuClearMarks, Me.ctxMenuMainApplication})
        '
        'ctxMenuPlaceOnDesktop
        '
        Me.ctxMenuPlaceOnDesktop.Index = 0
        Me.ctxMenuPlaceOnDesktop.Text = "Place shortcut on Desktop"
        '
        'ctxMenuAddToStartMenu
        '
        Me.ctxMenuAddToStartMenu.Index = 1
        Me.ctxMenuAddToStartMenu.Text = "Add to Start menu"
        '
        'ctxMenuWindowService
        '
        Me.ctxMenuWindowService.Index = 2
        Me.ctxMenuWindowService.Text = "Install as Windows service"
        '
        'ctxMenuCOMplus
        '
        Me.ctxMenuCOMplus.Index = 3
        Me.ctxMenuCOMplus.Text = "Register as COM+"
        '
        'ctxMenuClearMarks
        '
        Me.ctxMenuClearMarks.Index = 4
        Me.ctxMenuClearMarks.Text = "Clear Marks"
        '
        'ctxMenuMainApplication
        '
        Me.ctxMenuMainApplication.Index = 5
        Me.ctxMenuMainApplication.Text = "Main Application - Start this when user select Launch Application"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.btnFilCreateStagingFolder)
        Me.Panel4.Controls.Add(Me.tbFilStagingFolder)
        Me.Panel4.Controls.Add(Me.tvInstallFiles)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(272, 532)
        Me.Panel4.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Staging Folder"
        Me.ToolTip1.SetToolTip(Me.Label8, "'Staging Folder' is the folder where you test deployment and run ZIP on.")
        '
        'btnFilCreateStagingFolder
        '
        Me.btnFilCreateStagingFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilCreateStagingFolder.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFilCreateStagingFolder.Location = New System.Drawing.Point(208, 32)
        Me.btnFilCreateStagingFolder.Name = "btnFilCreateStagingFolder"
        Me.btnFilCreateStagingFolder.Size = New System.Drawing.Size(56, 23)
        Me.btnFilCreateStagingFolder.TabIndex = 5
        Me.btnFilCreateStagingFolder.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnFilCreateStagingFolder, "'Staging Folder' is the folder where you test deployment and run ZIP on.")
        '
        'tbFilStagingFolder
        '
        Me.tbFilStagingFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbFilStagingFolder.Location = New System.Drawing.Point(0, 32)
        Me.tbFilStagingFolder.Name = "tbFilStagingFolder"
        Me.tbFilStagingFolder.ReadOnly = True
        Me.tbFilStagingFolder.Size = New System.Drawing.Size(200, 19)
        Me.tbFilStagingFolder.TabIndex = 4
        Me.tbFilStagingFolder.Text = ""
        Me.ToolTip1.SetToolTip(Me.tbFilStagingFolder, "'Staging Folder' is the folder where you test deployment and run ZIP on.")
        '
        'tvInstallFiles
        '
        Me.tvInstallFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvInstallFiles.ImageList = Me.ImageList1
        Me.tvInstallFiles.Location = New System.Drawing.Point(0, 56)
        Me.tvInstallFiles.Name = "tvInstallFiles"
        Me.tvInstallFiles.Size = New System.Drawing.Size(272, 424)
        Me.tvInstallFiles.TabIndex = 0
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.mnuProductRegistration, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileOpenGeneralTab, Me.mnuFileOpenFileTab, Me.mnuFileOpenRegistryTab, Me.mnuFileGenerateManifest, Me.mnuFileExit})
        Me.MenuItem1.Text = "File"
        '
        'mnuFileOpenGeneralTab
        '
        Me.mnuFileOpenGeneralTab.Index = 0
        Me.mnuFileOpenGeneralTab.Text = "Open General Tab"
        '
        'mnuFileOpenFileTab
        '
        Me.mnuFileOpenFileTab.Index = 1
        Me.mnuFileOpenFileTab.Text = "Open File Tab"
        '
        'mnuFileOpenRegistryTab
        '
        Me.mnuFileOpenRegistryTab.Index = 2
        Me.mnuFileOpenRegistryTab.Text = "Open Registry Tab"
        '
        'mnuFileGenerateManifest
        '
        Me.mnuFileGenerateManifest.Index = 3
        Me.mnuFileGenerateManifest.Text = "Generate Manifest"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 4
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuProductRegistration
        '
        Me.mnuProductRegistration.Index = 1
        Me.mnuProductRegistration.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRegEnterLicense, Me.mnuRegViewLicense, Me.mnuBuyLicense})
        Me.mnuProductRegistration.Text = "Product Registration"
        '
        'mnuRegEnterLicense
        '
        Me.mnuRegEnterLicense.Index = 0
        Me.mnuRegEnterLicense.Text = "Enter License Number"
        '
        'mnuRegViewLicense
        '
        Me.mnuRegViewLicense.Index = 1
        Me.mnuRegViewLicense.Text = "View License Infirmation"
        '
        'mnuBuyLicense
        '
        Me.mnuBuyLicense.Index = 2
        Me.mnuBuyLicense.Text = "Buy License"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5})
        Me.MenuItem3.Text = "Help"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "Help "
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "About"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(968, 614)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(808, 592)
        Me.Name = "Form1"
        Me.Text = "Setup Setupper"
        Me.tabGeneral.ResumeLayout(False)
        Me.tabRegistry.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabFiles.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
