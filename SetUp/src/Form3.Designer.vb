<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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

    ''' <summary>
    ''' Form1 moves PanelConfiguration into its own window and handles btnBrowse there; this form
    ''' itself is never shown.
    ''' </summary>
    Friend WithEvents PanelConfiguration As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbInstallFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents cbStartMenu As System.Windows.Forms.CheckBox
    Friend WithEvents cbDeskTop As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PanelConfiguration = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbInstallFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.cbStartMenu = New System.Windows.Forms.CheckBox()
        Me.cbDeskTop = New System.Windows.Forms.CheckBox()
        Me.PanelConfiguration.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelConfiguration
        '
        Me.PanelConfiguration.BackColor = System.Drawing.Color.Transparent
        Me.PanelConfiguration.Controls.Add(Me.Label1)
        Me.PanelConfiguration.Controls.Add(Me.tbInstallFolder)
        Me.PanelConfiguration.Controls.Add(Me.btnBrowse)
        Me.PanelConfiguration.Controls.Add(Me.cbStartMenu)
        Me.PanelConfiguration.Controls.Add(Me.cbDeskTop)
        Me.PanelConfiguration.Location = New System.Drawing.Point(50, 25)
        Me.PanelConfiguration.Name = "PanelConfiguration"
        Me.PanelConfiguration.Size = New System.Drawing.Size(540, 245)
        Me.PanelConfiguration.TabIndex = 0
        Me.PanelConfiguration.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(320, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Install folder:"
        '
        'tbInstallFolder
        '
        Me.tbInstallFolder.Location = New System.Drawing.Point(8, 48)
        Me.tbInstallFolder.Name = "tbInstallFolder"
        Me.tbInstallFolder.Size = New System.Drawing.Size(424, 20)
        Me.tbInstallFolder.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(448, 46)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(80, 24)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        '
        'cbStartMenu
        '
        Me.cbStartMenu.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbStartMenu.Location = New System.Drawing.Point(8, 96)
        Me.cbStartMenu.Name = "cbStartMenu"
        Me.cbStartMenu.Size = New System.Drawing.Size(320, 24)
        Me.cbStartMenu.TabIndex = 3
        Me.cbStartMenu.Text = "Add to the Start menu"
        '
        'cbDeskTop
        '
        Me.cbDeskTop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDeskTop.Location = New System.Drawing.Point(8, 128)
        Me.cbDeskTop.Name = "cbDeskTop"
        Me.cbDeskTop.Size = New System.Drawing.Size(320, 24)
        Me.cbDeskTop.TabIndex = 4
        Me.cbDeskTop.Text = "Put a shortcut on the Desktop"
        '
        'Form3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(640, 477)
        Me.Controls.Add(Me.PanelConfiguration)
        Me.Name = "Form3"
        Me.Text = "Configuration"
        Me.PanelConfiguration.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
