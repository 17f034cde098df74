<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HandyBrowser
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

    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.SuspendLayout()
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWebBrowser1.Name = "AxWebBrowser1"
        Me.AxWebBrowser1.TabIndex = 0
        '
        'HandyBrowser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.AxWebBrowser1)
        Me.Name = "HandyBrowser"
        Me.Text = "Setup Director"
        Me.ResumeLayout(False)

    End Sub

End Class
