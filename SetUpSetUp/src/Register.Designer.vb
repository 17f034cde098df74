Partial Class Register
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbRegLicenseNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents llAcquireLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents tbRegUserName As System.Windows.Forms.TextBox
    Friend WithEvents btnRegRegister As System.Windows.Forms.Button
    Friend WithEvents btnRegClose As System.Windows.Forms.Button
    Friend WithEvents labRegMessageInvalid As System.Windows.Forms.Label
    Friend WithEvents labRegMessageValid As System.Windows.Forms.Label
    Friend WithEvents labRegMessageNotYet As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbRegUserName = New System.Windows.Forms.TextBox
        Me.tbRegLicenseNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnRegRegister = New System.Windows.Forms.Button
        Me.btnRegClose = New System.Windows.Forms.Button
        Me.llAcquireLicense = New System.Windows.Forms.LinkLabel
        Me.labRegMessageInvalid = New System.Windows.Forms.Label
        Me.labRegMessageValid = New System.Windows.Forms.Label
        Me.labRegMessageNotYet = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbRegUserName
        '
        Me.tbRegUserName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbRegUserName.Location = New System.Drawing.Point(160, 24)
        Me.tbRegUserName.Name = "tbRegUserName"
        Me.tbRegUserName.Size = New System.Drawing.Size(312, 23)
        Me.tbRegUserName.TabIndex = 1
        Me.tbRegUserName.Text = ""
        '
        'tbRegLicenseNumber
        '
        Me.tbRegLicenseNumber.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbRegLicenseNumber.Location = New System.Drawing.Point(160, 64)
        Me.tbRegLicenseNumber.Name = "tbRegLicenseNumber"
        Me.tbRegLicenseNumber.Size = New System.Drawing.Size(160, 23)
        Me.tbRegLicenseNumber.TabIndex = 3
        Me.tbRegLicenseNumber.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "License Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRegRegister
        '
        Me.btnRegRegister.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegRegister.Location = New System.Drawing.Point(416, 80)
        Me.btnRegRegister.Name = "btnRegRegister"
        Me.btnRegRegister.Size = New System.Drawing.Size(88, 23)
        Me.btnRegRegister.TabIndex = 4
        Me.btnRegRegister.Text = "Register"
        '
        'btnRegClose
        '
        Me.btnRegClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegClose.Location = New System.Drawing.Point(416, 120)
        Me.btnRegClose.Name = "btnRegClose"
        Me.btnRegClose.Size = New System.Drawing.Size(88, 23)
        Me.btnRegClose.TabIndex = 5
        Me.btnRegClose.Text = "Close"
        '
        'llAcquireLicense
        '
        Me.llAcquireLicense.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.llAcquireLicense.Location = New System.Drawing.Point(280, 128)
        Me.llAcquireLicense.Name = "llAcquireLicense"
        Me.llAcquireLicense.Size = New System.Drawing.Size(112, 23)
        Me.llAcquireLicense.TabIndex = 6
        Me.llAcquireLicense.TabStop = True
        Me.llAcquireLicense.Text = "Acquire License"
        Me.llAcquireLicense.Visible = False
        '
        'labRegMessageInvalid
        '
        Me.labRegMessageInvalid.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.labRegMessageInvalid.Location = New System.Drawing.Point(16, 112)
        Me.labRegMessageInvalid.Name = "labRegMessageInvalid"
        Me.labRegMessageInvalid.Size = New System.Drawing.Size(264, 40)
        Me.labRegMessageInvalid.TabIndex = 7
        Me.labRegMessageInvalid.Text = "License number entered was not valid. Please get the valid license from here:"
        Me.labRegMessageInvalid.Visible = False
        '
        'labRegMessageValid
        '
        Me.labRegMessageValid.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.labRegMessageValid.Location = New System.Drawing.Point(16, 112)
        Me.labRegMessageValid.Name = "labRegMessageValid"
        Me.labRegMessageValid.Size = New System.Drawing.Size(296, 24)
        Me.labRegMessageValid.TabIndex = 8
        Me.labRegMessageValid.Text = "Product has been registered successfully."
        Me.labRegMessageValid.Visible = False
        '
        'labRegMessageNotYet
        '
        Me.labRegMessageNotYet.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.labRegMessageNotYet.Location = New System.Drawing.Point(16, 112)
        Me.labRegMessageNotYet.Name = "labRegMessageNotYet"
        Me.labRegMessageNotYet.Size = New System.Drawing.Size(240, 24)
        Me.labRegMessageNotYet.TabIndex = 9
        Me.labRegMessageNotYet.Text = "Product has not been registered."
        Me.labRegMessageNotYet.Visible = False
        '
        'Register
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(534, 181)
        Me.Controls.Add(Me.labRegMessageNotYet)
        Me.Controls.Add(Me.labRegMessageValid)
        Me.Controls.Add(Me.labRegMessageInvalid)
        Me.Controls.Add(Me.llAcquireLicense)
        Me.Controls.Add(Me.btnRegClose)
        Me.Controls.Add(Me.btnRegRegister)
        Me.Controls.Add(Me.tbRegLicenseNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbRegUserName)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Register"
        Me.Text = "Product Registration"
        Me.ResumeLayout(False)

    End Sub

End Class
