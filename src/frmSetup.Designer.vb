<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetup))
        Me.ChkClose = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnCompany = New System.Windows.Forms.Button()
        Me.BtnTax = New System.Windows.Forms.Button()
        Me.BtnUser = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.btnCustomer = New System.Windows.Forms.Button()
        Me.BtnParts = New System.Windows.Forms.Button()
        Me.BtnLabour = New System.Windows.Forms.Button()
        Me.BtnEmployee = New System.Windows.Forms.Button()
        Me.BtnInvoice = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.C1SizerL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnEst = New System.Windows.Forms.Button()
        Me.BtnWO = New System.Windows.Forms.Button()
        Me.BtnEMail = New System.Windows.Forms.Button()
        Me.btnVendor = New System.Windows.Forms.Button()
        Me.BtnLicense = New System.Windows.Forms.Button()
        Me.BtnPDef = New System.Windows.Forms.Button()
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkClose
        '
        Me.ChkClose.Location = New System.Drawing.Point(12, 620)
        Me.ChkClose.Name = "ChkClose"
        Me.ChkClose.Size = New System.Drawing.Size(310, 20)
        Me.ChkClose.TabIndex = 15
        Me.ChkClose.Text = "Do not open this window again"
        Me.ChkClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(827, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Click on Following Items one at a time to get you started. "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(1, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(830, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Each selection will take you to a window you enter system defaults or informatio" &
    "n required to start using this system. "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(453, 611)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(367, 29)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "1998 - 2024 (c) Northwind Apps Inc. All rights reserved."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.UseMnemonic = False
        '
        'BtnCompany
        '
        Me.BtnCompany.AccessibleDescription = ""
        Me.BtnCompany.AccessibleName = ""
        Me.BtnCompany.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCompany.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCompany.Location = New System.Drawing.Point(106, 98)
        Me.BtnCompany.Name = "BtnCompany"
        Me.BtnCompany.Size = New System.Drawing.Size(320, 27)
        Me.BtnCompany.TabIndex = 0
        Me.BtnCompany.Text = " Company &Profile and Invoice Defaults"
        Me.BtnCompany.UseVisualStyleBackColor = False
        '
        'BtnTax
        '
        Me.BtnTax.AccessibleDescription = ""
        Me.BtnTax.AccessibleName = ""
        Me.BtnTax.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnTax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnTax.Location = New System.Drawing.Point(106, 232)
        Me.BtnTax.Name = "BtnTax"
        Me.BtnTax.Size = New System.Drawing.Size(320, 27)
        Me.BtnTax.TabIndex = 3
        Me.BtnTax.Text = "Sales &Tax Defaults"
        Me.BtnTax.UseVisualStyleBackColor = False
        '
        'BtnUser
        '
        Me.BtnUser.AccessibleDescription = ""
        Me.BtnUser.AccessibleName = ""
        Me.BtnUser.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnUser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnUser.Location = New System.Drawing.Point(106, 359)
        Me.BtnUser.Name = "BtnUser"
        Me.BtnUser.Size = New System.Drawing.Size(320, 27)
        Me.BtnUser.TabIndex = 6
        Me.BtnUser.Text = "System &User "
        Me.BtnUser.UseVisualStyleBackColor = False
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.White
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblMsg.Location = New System.Drawing.Point(456, 171)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(289, 149)
        Me.LblMsg.TabIndex = 143
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMsg.UseMnemonic = False
        '
        'btnCustomer
        '
        Me.btnCustomer.AccessibleDescription = ""
        Me.btnCustomer.AccessibleName = ""
        Me.btnCustomer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnCustomer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustomer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCustomer.Location = New System.Drawing.Point(106, 470)
        Me.btnCustomer.Name = "btnCustomer"
        Me.btnCustomer.Size = New System.Drawing.Size(320, 27)
        Me.btnCustomer.TabIndex = 8
        Me.btnCustomer.Text = "Customer &Information"
        Me.btnCustomer.UseVisualStyleBackColor = False
        '
        'BtnParts
        '
        Me.BtnParts.AccessibleDescription = ""
        Me.BtnParts.AccessibleName = ""
        Me.BtnParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnParts.Location = New System.Drawing.Point(106, 516)
        Me.BtnParts.Name = "BtnParts"
        Me.BtnParts.Size = New System.Drawing.Size(320, 27)
        Me.BtnParts.TabIndex = 9
        Me.BtnParts.Text = "Parts In&ventory"
        Me.BtnParts.UseVisualStyleBackColor = False
        '
        'BtnLabour
        '
        Me.BtnLabour.AccessibleDescription = ""
        Me.BtnLabour.AccessibleName = ""
        Me.BtnLabour.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLabour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLabour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLabour.Location = New System.Drawing.Point(106, 558)
        Me.BtnLabour.Name = "BtnLabour"
        Me.BtnLabour.Size = New System.Drawing.Size(320, 27)
        Me.BtnLabour.TabIndex = 10
        Me.BtnLabour.Text = "La&bour Charges"
        Me.BtnLabour.UseVisualStyleBackColor = False
        '
        'BtnEmployee
        '
        Me.BtnEmployee.AccessibleDescription = ""
        Me.BtnEmployee.AccessibleName = ""
        Me.BtnEmployee.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEmployee.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEmployee.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEmployee.Location = New System.Drawing.Point(470, 426)
        Me.BtnEmployee.Name = "BtnEmployee"
        Me.BtnEmployee.Size = New System.Drawing.Size(320, 27)
        Me.BtnEmployee.TabIndex = 11
        Me.BtnEmployee.Text = "E&mployees"
        Me.BtnEmployee.UseVisualStyleBackColor = False
        '
        'BtnInvoice
        '
        Me.BtnInvoice.AccessibleDescription = ""
        Me.BtnInvoice.AccessibleName = ""
        Me.BtnInvoice.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnInvoice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnInvoice.Location = New System.Drawing.Point(470, 517)
        Me.BtnInvoice.Name = "BtnInvoice"
        Me.BtnInvoice.Size = New System.Drawing.Size(320, 27)
        Me.BtnInvoice.TabIndex = 13
        Me.BtnInvoice.Text = "Ready to I&nvoice"
        Me.BtnInvoice.UseVisualStyleBackColor = False
        '
        'BtnClose
        '
        Me.BtnClose.AccessibleDescription = ""
        Me.BtnClose.AccessibleName = ""
        Me.BtnClose.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnClose.Location = New System.Drawing.Point(470, 559)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(320, 27)
        Me.BtnClose.TabIndex = 14
        Me.BtnClose.Text = "&Close"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'BtnEst
        '
        Me.BtnEst.AccessibleDescription = ""
        Me.BtnEst.AccessibleName = ""
        Me.BtnEst.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEst.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEst.Location = New System.Drawing.Point(106, 141)
        Me.BtnEst.Name = "BtnEst"
        Me.BtnEst.Size = New System.Drawing.Size(320, 27)
        Me.BtnEst.TabIndex = 1
        Me.BtnEst.Text = "&Estimate Default"
        Me.BtnEst.UseVisualStyleBackColor = False
        '
        'BtnWO
        '
        Me.BtnWO.AccessibleDescription = ""
        Me.BtnWO.AccessibleName = ""
        Me.BtnWO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnWO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnWO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnWO.Location = New System.Drawing.Point(106, 187)
        Me.BtnWO.Name = "BtnWO"
        Me.BtnWO.Size = New System.Drawing.Size(320, 27)
        Me.BtnWO.TabIndex = 2
        Me.BtnWO.Text = "&Work Order Defaults"
        Me.BtnWO.UseVisualStyleBackColor = False
        '
        'BtnEMail
        '
        Me.BtnEMail.AccessibleDescription = ""
        Me.BtnEMail.AccessibleName = ""
        Me.BtnEMail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEMail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEMail.Location = New System.Drawing.Point(106, 316)
        Me.BtnEMail.Name = "BtnEMail"
        Me.BtnEMail.Size = New System.Drawing.Size(320, 27)
        Me.BtnEMail.TabIndex = 5
        Me.BtnEMail.Text = "Set E-m&ail Defaults"
        Me.BtnEMail.UseVisualStyleBackColor = False
        '
        'btnVendor
        '
        Me.btnVendor.AccessibleDescription = ""
        Me.btnVendor.AccessibleName = ""
        Me.btnVendor.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnVendor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnVendor.Location = New System.Drawing.Point(470, 471)
        Me.btnVendor.Name = "btnVendor"
        Me.btnVendor.Size = New System.Drawing.Size(320, 27)
        Me.btnVendor.TabIndex = 12
        Me.btnVendor.Text = "Vend&ors"
        Me.btnVendor.UseVisualStyleBackColor = False
        '
        'BtnLicense
        '
        Me.BtnLicense.AccessibleDescription = ""
        Me.BtnLicense.AccessibleName = ""
        Me.BtnLicense.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLicense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLicense.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLicense.Location = New System.Drawing.Point(106, 406)
        Me.BtnLicense.Name = "BtnLicense"
        Me.BtnLicense.Size = New System.Drawing.Size(320, 27)
        Me.BtnLicense.TabIndex = 7
        Me.BtnLicense.Text = "License (Key)"
        Me.BtnLicense.UseVisualStyleBackColor = False
        '
        'BtnPDef
        '
        Me.BtnPDef.AccessibleDescription = ""
        Me.BtnPDef.AccessibleName = ""
        Me.BtnPDef.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPDef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPDef.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPDef.Location = New System.Drawing.Point(106, 274)
        Me.BtnPDef.Name = "BtnPDef"
        Me.BtnPDef.Size = New System.Drawing.Size(320, 27)
        Me.BtnPDef.TabIndex = 4
        Me.BtnPDef.Text = "Parts Inventor&y Default"
        Me.BtnPDef.UseVisualStyleBackColor = False
        '
        'C1SizerL
        '
        Me.C1SizerL.SetAutoResize(Me, True)
        '
        'FrmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(832, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnPDef)
        Me.Controls.Add(Me.BtnLicense)
        Me.Controls.Add(Me.btnVendor)
        Me.Controls.Add(Me.BtnEMail)
        Me.Controls.Add(Me.BtnWO)
        Me.Controls.Add(Me.BtnEst)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnInvoice)
        Me.Controls.Add(Me.BtnEmployee)
        Me.Controls.Add(Me.BtnLabour)
        Me.Controls.Add(Me.BtnParts)
        Me.Controls.Add(Me.btnCustomer)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnUser)
        Me.Controls.Add(Me.BtnTax)
        Me.Controls.Add(Me.BtnCompany)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ChkClose)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Startup "
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChkClose As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnCompany As System.Windows.Forms.Button
    Friend WithEvents BtnTax As System.Windows.Forms.Button
    Friend WithEvents BtnUser As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents btnCustomer As System.Windows.Forms.Button
    Friend WithEvents BtnParts As System.Windows.Forms.Button
    Friend WithEvents BtnLabour As System.Windows.Forms.Button
    Friend WithEvents BtnEmployee As System.Windows.Forms.Button
    Friend WithEvents BtnInvoice As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents C1SizerL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnEst As System.Windows.Forms.Button
    Friend WithEvents BtnWO As System.Windows.Forms.Button
    Friend WithEvents BtnEMail As System.Windows.Forms.Button
    Friend WithEvents btnVendor As System.Windows.Forms.Button
    Friend WithEvents BtnLicense As System.Windows.Forms.Button
    Friend WithEvents BtnPDef As System.Windows.Forms.Button

End Class
