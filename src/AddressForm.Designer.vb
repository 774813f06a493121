<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressForm
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblContact = New System.Windows.Forms.Label
        Me.Contact = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.Company = New System.Windows.Forms.Label
        Me.lblMobile = New System.Windows.Forms.Label
        Me.Mobile = New System.Windows.Forms.Label
        Me.lblTel = New System.Windows.Forms.Label
        Me.Tel = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.Fax = New System.Windows.Forms.Label
        Me.lblEmail = New System.Windows.Forms.Label
        Me.Email = New System.Windows.Forms.Label
        Me.RecNo = New System.Windows.Forms.Label
        Me.btEmail = New System.Windows.Forms.Button
        Me.btMobile = New System.Windows.Forms.Button
        Me.btTel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContact.Location = New System.Drawing.Point(36, 20)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(55, 16)
        Me.lblContact.TabIndex = 0
        Me.lblContact.Text = "Contact"
        '
        'Contact
        '
        Me.Contact.AutoSize = True
        Me.Contact.Location = New System.Drawing.Point(110, 20)
        Me.Contact.Name = "Contact"
        Me.Contact.Size = New System.Drawing.Size(97, 16)
        Me.Contact.TabIndex = 1
        Me.Contact.Text = "Contact Name"
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(36, 46)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(67, 16)
        Me.lblCompany.TabIndex = 2
        Me.lblCompany.Text = "Company"
        '
        'Company
        '
        Me.Company.AutoSize = True
        Me.Company.Location = New System.Drawing.Point(110, 46)
        Me.Company.Name = "Company"
        Me.Company.Size = New System.Drawing.Size(109, 16)
        Me.Company.TabIndex = 3
        Me.Company.Text = "Company Name"
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobile.Location = New System.Drawing.Point(36, 77)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(51, 16)
        Me.lblMobile.TabIndex = 4
        Me.lblMobile.Text = "Mobile"
        '
        'Mobile
        '
        Me.Mobile.AutoSize = True
        Me.Mobile.Location = New System.Drawing.Point(110, 77)
        Me.Mobile.Name = "Mobile"
        Me.Mobile.Size = New System.Drawing.Size(51, 16)
        Me.Mobile.TabIndex = 5
        Me.Mobile.Text = "Mobile"
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTel.Location = New System.Drawing.Point(36, 107)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(27, 16)
        Me.lblTel.TabIndex = 6
        Me.lblTel.Text = "Tel"
        '
        'Tel
        '
        Me.Tel.AutoSize = True
        Me.Tel.Location = New System.Drawing.Point(110, 107)
        Me.Tel.Name = "Tel"
        Me.Tel.Size = New System.Drawing.Size(28, 16)
        Me.Tel.TabIndex = 7
        Me.Tel.Text = "Tel"
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFax.Location = New System.Drawing.Point(36, 139)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(30, 16)
        Me.lblFax.TabIndex = 8
        Me.lblFax.Text = "Fax"
        '
        'Fax
        '
        Me.Fax.AutoSize = True
        Me.Fax.Location = New System.Drawing.Point(110, 139)
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(32, 16)
        Me.Fax.TabIndex = 9
        Me.Fax.Text = "Fax"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(36, 170)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(44, 16)
        Me.lblEmail.TabIndex = 10
        Me.lblEmail.Text = "Email"
        '
        'Email
        '
        Me.Email.AutoSize = True
        Me.Email.Location = New System.Drawing.Point(110, 170)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(44, 16)
        Me.Email.TabIndex = 11
        Me.Email.Text = "Email"
        '
        'RecNo
        '
        Me.RecNo.AutoSize = True
        Me.RecNo.Location = New System.Drawing.Point(267, 11)
        Me.RecNo.Name = "RecNo"
        Me.RecNo.Size = New System.Drawing.Size(51, 16)
        Me.RecNo.TabIndex = 12
        Me.RecNo.Text = "Label1"
        Me.RecNo.Visible = False
        '
        'btEmail
        '
        Me.btEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btEmail.Image = My.Resources.Resources.MAIL14
        Me.btEmail.Location = New System.Drawing.Point(3, 163)
        Me.btEmail.Name = "btEmail"
        Me.btEmail.Size = New System.Drawing.Size(29, 23)
        Me.btEmail.TabIndex = 16
        Me.btEmail.UseVisualStyleBackColor = True
        '
        'btMobile
        '
        Me.btMobile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btMobile.Image = My.Resources.Resources.PHONE14
        Me.btMobile.Location = New System.Drawing.Point(3, 70)
        Me.btMobile.Name = "btMobile"
        Me.btMobile.Size = New System.Drawing.Size(29, 23)
        Me.btMobile.TabIndex = 13
        Me.btMobile.UseVisualStyleBackColor = True
        '
        'btTel
        '
        Me.btTel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btTel.Image = My.Resources.Resources.PHONE16
        Me.btTel.Location = New System.Drawing.Point(3, 100)
        Me.btTel.Name = "btTel"
        Me.btTel.Size = New System.Drawing.Size(29, 23)
        Me.btTel.TabIndex = 14
        Me.btTel.UseVisualStyleBackColor = True
        '
        'AddressForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.btEmail)
        Me.Controls.Add(Me.btMobile)
        Me.Controls.Add(Me.btTel)
        Me.Controls.Add(Me.RecNo)
        Me.Controls.Add(Me.Email)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.Fax)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.Tel)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.Mobile)
        Me.Controls.Add(Me.lblMobile)
        Me.Controls.Add(Me.Company)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.Contact)
        Me.Controls.Add(Me.lblContact)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AddressForm"
        Me.Size = New System.Drawing.Size(325, 206)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents Contact As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents Company As System.Windows.Forms.Label
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents Mobile As System.Windows.Forms.Label
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents Tel As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents Fax As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents Email As System.Windows.Forms.Label
    Friend WithEvents RecNo As System.Windows.Forms.Label
    Friend WithEvents btMobile As System.Windows.Forms.Button
    Friend WithEvents btTel As System.Windows.Forms.Button
    Friend WithEvents btEmail As System.Windows.Forms.Button

End Class
