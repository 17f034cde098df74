<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
    ''' Form1 moves PanelRestartWindows into its own window and handles both buttons there; this
    ''' form itself is never shown.
    ''' </summary>
    Friend WithEvents PanelRestartWindows As System.Windows.Forms.Panel
    Friend WithEvents btnRebootNow As System.Windows.Forms.Button
    Friend WithEvents btnRebootLater As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PanelRestartWindows = New System.Windows.Forms.Panel()
        Me.btnRebootNow = New System.Windows.Forms.Button()
        Me.btnRebootLater = New System.Windows.Forms.Button()
        Me.PanelRestartWindows.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelRestartWindows
        '
        Me.PanelRestartWindows.BackColor = System.Drawing.Color.Transparent
        Me.PanelRestartWindows.Controls.Add(Me.btnRebootNow)
        Me.PanelRestartWindows.Controls.Add(Me.btnRebootLater)
        Me.PanelRestartWindows.Location = New System.Drawing.Point(50, 25)
        Me.PanelRestartWindows.Name = "PanelRestartWindows"
        Me.PanelRestartWindows.Size = New System.Drawing.Size(540, 245)
        Me.PanelRestartWindows.TabIndex = 0
        Me.PanelRestartWindows.Visible = False
        '
        'btnRebootNow
        '
        Me.btnRebootNow.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRebootNow.Location = New System.Drawing.Point(120, 112)
        Me.btnRebootNow.Name = "btnRebootNow"
        Me.btnRebootNow.Size = New System.Drawing.Size(136, 32)
        Me.btnRebootNow.TabIndex = 0
        Me.btnRebootNow.Text = "Restart now"
        '
        'btnRebootLater
        '
        Me.btnRebootLater.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRebootLater.Location = New System.Drawing.Point(280, 112)
        Me.btnRebootLater.Name = "btnRebootLater"
        Me.btnRebootLater.Size = New System.Drawing.Size(136, 32)
        Me.btnRebootLater.TabIndex = 1
        Me.btnRebootLater.Text = "Later"
        '
        'Form4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(640, 477)
        Me.Controls.Add(Me.PanelRestartWindows)
        Me.Name = "Form4"
        Me.Text = "Restart Windows"
        Me.PanelRestartWindows.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
