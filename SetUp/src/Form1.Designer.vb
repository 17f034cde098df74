<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblWelCome As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents llNext As System.Windows.Forms.LinkLabel
    Friend WithEvents llExit As System.Windows.Forms.LinkLabel
    Friend WithEvents PlaceholderPanel As System.Windows.Forms.Panel
    Friend WithEvents PanelStart As System.Windows.Forms.Panel
    Friend WithEvents lblSetupMessage As System.Windows.Forms.Label
    Friend WithEvents lblEdition As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbShowReadMe As System.Windows.Forms.CheckBox
    Friend WithEvents btnLaunchApplication As System.Windows.Forms.Button
    Friend WithEvents cbLaunchApplication As System.Windows.Forms.CheckBox
    Friend WithEvents PanelFinishOff As System.Windows.Forms.Panel
    Friend WithEvents PanelProductInfo As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents llSetupDirector As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.lblWelCome = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.llNext = New System.Windows.Forms.LinkLabel()
        Me.llExit = New System.Windows.Forms.LinkLabel()
        Me.PlaceholderPanel = New System.Windows.Forms.Panel()
        Me.PanelStart = New System.Windows.Forms.Panel()
        Me.lblSetupMessage = New System.Windows.Forms.Label()
        Me.PanelProductInfo = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEdition = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.PanelFinishOff = New System.Windows.Forms.Panel()
        Me.cbShowReadMe = New System.Windows.Forms.CheckBox()
        Me.cbLaunchApplication = New System.Windows.Forms.CheckBox()
        Me.btnLaunchApplication = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.llSetupDirector = New System.Windows.Forms.LinkLabel()
        Me.PlaceholderPanel.SuspendLayout()
        Me.PanelStart.SuspendLayout()
        Me.PanelProductInfo.SuspendLayout()
        Me.PanelFinishOff.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblWelCome
        '
        Me.lblWelCome.BackColor = System.Drawing.Color.Transparent
        Me.lblWelCome.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelCome.Location = New System.Drawing.Point(56, 80)
        Me.lblWelCome.Name = "lblWelCome"
        Me.lblWelCome.Size = New System.Drawing.Size(544, 23)
        Me.lblWelCome.TabIndex = 0
        Me.lblWelCome.Text = "Welcome to APPLICATION Setup"
        Me.lblWelCome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(584, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'llNext
        '
        Me.llNext.BackColor = System.Drawing.Color.Transparent
        Me.llNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llNext.LinkColor = System.Drawing.SystemColors.ControlText
        Me.llNext.Location = New System.Drawing.Point(464, 424)
        Me.llNext.Name = "llNext"
        Me.llNext.Size = New System.Drawing.Size(56, 24)
        Me.llNext.TabIndex = 5
        Me.llNext.TabStop = True
        Me.llNext.Text = "Next"
        '
        'llExit
        '
        Me.llExit.BackColor = System.Drawing.Color.Transparent
        Me.llExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llExit.LinkColor = System.Drawing.SystemColors.ControlText
        Me.llExit.Location = New System.Drawing.Point(544, 424)
        Me.llExit.Name = "llExit"
        Me.llExit.Size = New System.Drawing.Size(48, 24)
        Me.llExit.TabIndex = 6
        Me.llExit.TabStop = True
        Me.llExit.Text = "Exit"
        '
        'PlaceholderPanel
        '
        Me.PlaceholderPanel.BackColor = System.Drawing.Color.Transparent
        Me.PlaceholderPanel.Controls.Add(Me.PanelStart)
        Me.PlaceholderPanel.Location = New System.Drawing.Point(0, 140)
        Me.PlaceholderPanel.Name = "PlaceholderPanel"
        Me.PlaceholderPanel.Size = New System.Drawing.Size(640, 276)
        Me.PlaceholderPanel.TabIndex = 9
        '
        'PanelStart
        '
        Me.PanelStart.BackColor = System.Drawing.Color.Transparent
        Me.PanelStart.Controls.Add(Me.PanelFinishOff)
        Me.PanelStart.Controls.Add(Me.lblSetupMessage)
        Me.PanelStart.Controls.Add(Me.PanelProductInfo)
        Me.PanelStart.Location = New System.Drawing.Point(50, 25)
        Me.PanelStart.Name = "PanelStart"
        Me.PanelStart.Size = New System.Drawing.Size(558, 255)
        Me.PanelStart.TabIndex = 8
        '
        'lblSetupMessage
        '
        Me.lblSetupMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetupMessage.Location = New System.Drawing.Point(8, 8)
        Me.lblSetupMessage.Name = "lblSetupMessage"
        Me.lblSetupMessage.Size = New System.Drawing.Size(528, 96)
        Me.lblSetupMessage.TabIndex = 14
        Me.lblSetupMessage.Text = "Your Setup Message displayed here."
        '
        'PanelProductInfo
        '
        Me.PanelProductInfo.Controls.Add(Me.Label5)
        Me.PanelProductInfo.Controls.Add(Me.Label4)
        Me.PanelProductInfo.Controls.Add(Me.Label3)
        Me.PanelProductInfo.Controls.Add(Me.Label2)
        Me.PanelProductInfo.Controls.Add(Me.lblEdition)
        Me.PanelProductInfo.Controls.Add(Me.lblVersion)
        Me.PanelProductInfo.Controls.Add(Me.lblProduct)
        Me.PanelProductInfo.Controls.Add(Me.lblCompany)
        Me.PanelProductInfo.Location = New System.Drawing.Point(200, 112)
        Me.PanelProductInfo.Name = "PanelProductInfo"
        Me.PanelProductInfo.Size = New System.Drawing.Size(336, 128)
        Me.PanelProductInfo.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(-8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 22)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Company:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(-8, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 22)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Edition:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 22)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Version:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 22)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Product:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEdition
        '
        Me.lblEdition.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdition.Location = New System.Drawing.Point(96, 96)
        Me.lblEdition.Name = "lblEdition"
        Me.lblEdition.Size = New System.Drawing.Size(128, 22)
        Me.lblEdition.TabIndex = 13
        Me.lblEdition.Text = "edition"
        Me.lblEdition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(96, 72)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(72, 22)
        Me.lblVersion.TabIndex = 12
        Me.lblVersion.Text = "version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProduct
        '
        Me.lblProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(96, 48)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(232, 22)
        Me.lblProduct.TabIndex = 11
        Me.lblProduct.Text = "product"
        Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompany
        '
        Me.lblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(96, 24)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(232, 22)
        Me.lblCompany.TabIndex = 10
        Me.lblCompany.Text = "company"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelFinishOff
        '
        Me.PanelFinishOff.Controls.Add(Me.cbShowReadMe)
        Me.PanelFinishOff.Controls.Add(Me.cbLaunchApplication)
        Me.PanelFinishOff.Controls.Add(Me.btnLaunchApplication)
        Me.PanelFinishOff.Location = New System.Drawing.Point(120, 112)
        Me.PanelFinishOff.Name = "PanelFinishOff"
        Me.PanelFinishOff.Size = New System.Drawing.Size(416, 112)
        Me.PanelFinishOff.TabIndex = 18
        Me.PanelFinishOff.Visible = False
        '
        'cbShowReadMe
        '
        Me.cbShowReadMe.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowReadMe.Location = New System.Drawing.Point(72, 32)
        Me.cbShowReadMe.Name = "cbShowReadMe"
        Me.cbShowReadMe.Size = New System.Drawing.Size(168, 24)
        Me.cbShowReadMe.TabIndex = 15
        Me.cbShowReadMe.Text = "Show ReadMe.txt"
        Me.cbShowReadMe.Visible = False
        '
        'cbLaunchApplication
        '
        Me.cbLaunchApplication.Checked = True
        Me.cbLaunchApplication.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLaunchApplication.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLaunchApplication.Location = New System.Drawing.Point(72, 64)
        Me.cbLaunchApplication.Name = "cbLaunchApplication"
        Me.cbLaunchApplication.Size = New System.Drawing.Size(208, 24)
        Me.cbLaunchApplication.TabIndex = 16
        Me.cbLaunchApplication.Text = "Launch the Application"
        Me.cbLaunchApplication.Visible = False
        '
        'btnLaunchApplication
        '
        Me.btnLaunchApplication.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLaunchApplication.Location = New System.Drawing.Point(328, 72)
        Me.btnLaunchApplication.Name = "btnLaunchApplication"
        Me.btnLaunchApplication.TabIndex = 17
        Me.btnLaunchApplication.Text = "OK"
        Me.btnLaunchApplication.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(56, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "This Setup was created by "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSetupDirector
        '
        Me.llSetupDirector.BackColor = System.Drawing.Color.Transparent
        Me.llSetupDirector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llSetupDirector.LinkColor = System.Drawing.SystemColors.ControlText
        Me.llSetupDirector.Location = New System.Drawing.Point(200, 424)
        Me.llSetupDirector.Name = "llSetupDirector"
        Me.llSetupDirector.Size = New System.Drawing.Size(88, 16)
        Me.llSetupDirector.TabIndex = 11
        Me.llSetupDirector.TabStop = True
        Me.llSetupDirector.Text = "SetupDirector"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(640, 477)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PlaceholderPanel)
        Me.Controls.Add(Me.llExit)
        Me.Controls.Add(Me.llNext)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblWelCome)
        Me.Controls.Add(Me.llSetupDirector)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(800, 800)
        Me.MinimumSize = New System.Drawing.Size(648, 504)
        Me.Name = "Form1"
        Me.Text = "APPLICATION Setup"
        Me.PlaceholderPanel.ResumeLayout(False)
        Me.PanelStart.ResumeLayout(False)
        Me.PanelProductInfo.ResumeLayout(False)
        Me.PanelFinishOff.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
