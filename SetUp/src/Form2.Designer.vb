<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
    ''' Form1 moves PanelLicense into its own window; this form itself is never shown.
    ''' </summary>
    Friend WithEvents PanelLicense As System.Windows.Forms.Panel
    Friend WithEvents tbLicense As System.Windows.Forms.TextBox
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents rbAccept As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PanelLicense = New System.Windows.Forms.Panel()
        Me.tbLicense = New System.Windows.Forms.TextBox()
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser()
        Me.rbAccept = New System.Windows.Forms.RadioButton()
        Me.PanelLicense.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLicense
        '
        Me.PanelLicense.BackColor = System.Drawing.Color.Transparent
        Me.PanelLicense.Controls.Add(Me.tbLicense)
        Me.PanelLicense.Controls.Add(Me.AxWebBrowser1)
        Me.PanelLicense.Controls.Add(Me.rbAccept)
        Me.PanelLicense.Location = New System.Drawing.Point(50, 25)
        Me.PanelLicense.Name = "PanelLicense"
        Me.PanelLicense.Size = New System.Drawing.Size(540, 245)
        Me.PanelLicense.TabIndex = 0
        Me.PanelLicense.Visible = False
        '
        'tbLicense
        '
        Me.tbLicense.Location = New System.Drawing.Point(8, 8)
        Me.tbLicense.Multiline = True
        Me.tbLicense.Name = "tbLicense"
        Me.tbLicense.ReadOnly = True
        Me.tbLicense.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbLicense.Size = New System.Drawing.Size(524, 200)
        Me.tbLicense.TabIndex = 0
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.Location = New System.Drawing.Point(8, 8)
        Me.AxWebBrowser1.Name = "AxWebBrowser1"
        Me.AxWebBrowser1.Size = New System.Drawing.Size(524, 200)
        Me.AxWebBrowser1.TabIndex = 1
        '
        'rbAccept
        '
        Me.rbAccept.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAccept.Location = New System.Drawing.Point(8, 214)
        Me.rbAccept.Name = "rbAccept"
        Me.rbAccept.Size = New System.Drawing.Size(320, 24)
        Me.rbAccept.TabIndex = 2
        Me.rbAccept.Text = "I accept the license agreement"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(640, 477)
        Me.Controls.Add(Me.PanelLicense)
        Me.Name = "Form2"
        Me.Text = "License"
        Me.PanelLicense.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
