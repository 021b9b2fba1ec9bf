Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl12.Size = New System.Drawing.Size(704, 532)
        '
        'DatabaseTaskGroupBox
        '
        Me.DatabaseTaskGroupBox.Controls.Add(Me.DatabaseTaskCombo)
        Me.DatabaseTaskGroupBox.Controls.Add(Me.DatabaseTaskButton)
        Me.DatabaseTaskGroupBox.Location = New System.Drawing.Point(464, 16)
        Me.DatabaseTaskGroupBox.Name = "DatabaseTaskGroupBox"
        Me.DatabaseTaskGroupBox.Size = New System.Drawing.Size(224, 208)
        Me.DatabaseTaskGroupBox.SupportThemes = False
        Me.DatabaseTaskGroupBox.TabIndex = 18
        Me.DatabaseTaskGroupBox.Text = "Database Tasks"
        '
        'DatabaseTaskCombo
        '
        Appearance38.FontData.SizeInPoints = 10.0!
        Me.DatabaseTaskCombo.Appearance = Appearance38
        Me.DatabaseTaskCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem7.DataValue = "CR"
        ValueListItem7.DisplayText = "Create new MARS database"
        ValueListItem8.DataValue = "BT"
        ValueListItem8.DisplayText = "Blank template for name importing"
        ValueListItem9.DataValue = "IN"
        ValueListItem9.DisplayText = "Import names from template"
        ValueListItem10.DataValue = "EE"
        ValueListItem10.DisplayText = "Export error log"
        ValueListItem11.DataValue = "BC"
        ValueListItem11.DisplayText = "Backup database"
        ValueListItem12.DataValue = "CL"
        ValueListItem12.DisplayText = "Clone database codes"
        Me.DatabaseTaskCombo.Items.Add(ValueListItem7)
        Me.DatabaseTaskCombo.Items.Add(ValueListItem8)
        Me.DatabaseTaskCombo.Items.Add(ValueListItem9)
        Me.DatabaseTaskCombo.Items.Add(ValueListItem10)
        Me.DatabaseTaskCombo.Items.Add(ValueListItem11)
        Me.DatabaseTaskCombo.Items.Add(ValueListItem12)
        Me.DatabaseTaskCombo.LimitToList = True
        Me.DatabaseTaskCombo.Location = New System.Drawing.Point(8, 24)
        Me.DatabaseTaskCombo.Name = "DatabaseTaskCombo"
        Me.DatabaseTaskCombo.Size = New System.Drawing.Size(208, 24)
        Me.DatabaseTaskCombo.TabIndex = 140
        '
        'DatabaseTaskButton
        '
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.SizeInPoints = 10.0!
        Appearance10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.DatabaseTaskButton.Appearance = Appearance10
        Me.DatabaseTaskButton.Location = New System.Drawing.Point(72, 56)
        Me.DatabaseTaskButton.Name = "DatabaseTaskButton"
        Me.DatabaseTaskButton.Size = New System.Drawing.Size(80, 24)
        Me.DatabaseTaskButton.TabIndex = 139
        Me.DatabaseTaskButton.Text = "Do Task"
        '
        'UltraGroupBox17
        '
        Me.UltraGroupBox17.Controls.Add(Me.DatabaseLocationLabel)
        Me.UltraGroupBox17.Controls.Add(Me.Label43)
        Me.UltraGroupBox17.Controls.Add(Me.Label21)
        Me.UltraGroupBox17.Controls.Add(Me.DateField2Box)
        Me.UltraGroupBox17.Controls.Add(Me.Label28)
        Me.UltraGroupBox17.Controls.Add(Me.DateField1Box)
        Me.UltraGroupBox17.Controls.Add(Me.Label26)
        Me.UltraGroupBox17.Controls.Add(Me.TextField2Box)
        Me.UltraGroupBox17.Controls.Add(Me.Label24)
        Me.UltraGroupBox17.Controls.Add(Me.TextField1Box)
        Me.UltraGroupBox17.Controls.Add(Me.Label23)
        Me.UltraGroupBox17.Controls.Add(Me.OrganizationBox)
        Me.UltraGroupBox17.Controls.Add(Me.Label18)
        Me.UltraGroupBox17.Controls.Add(Me.AllowAutoLogonCheckbox)
        Me.UltraGroupBox17.Controls.Add(Me.Label38)
        Me.UltraGroupBox17.Controls.Add(Me.InformalSalutationOptionSet)
        Me.UltraGroupBox17.Location = New System.Drawing.Point(16, 16)
        Me.UltraGroupBox17.Name = "UltraGroupBox17"
        Me.UltraGroupBox17.Size = New System.Drawing.Size(448, 208)
        Me.UltraGroupBox17.SupportThemes = False
        Me.UltraGroupBox17.TabIndex = 22
        Me.UltraGroupBox17.Text = "Database Options"
        '
        'DatabaseLocationLabel
        '
        Me.DatabaseLocationLabel.BackColor = System.Drawing.Color.Transparent
        Me.DatabaseLocationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseLocationLabel.ForeColor = System.Drawing.Color.Peru
        Me.DatabaseLocationLabel.Location = New System.Drawing.Point(112, 176)
        Me.DatabaseLocationLabel.Name = "DatabaseLocationLabel"
        Me.DatabaseLocationLabel.Size = New System.Drawing.Size(328, 16)
        Me.DatabaseLocationLabel.TabIndex = 98
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(8, 176)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(104, 16)
        Me.Label43.TabIndex = 97
        Me.Label43.Text = "Database Location"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(208, 16)
        Me.Label21.TabIndex = 73
        Me.Label21.Text = "Legacy or custom field names"
        '
        'DateField2Box
        '
        Appearance11.FontData.SizeInPoints = 10.0!
        Me.DateField2Box.Appearance = Appearance11
        Me.DateField2Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateField2Box.Location = New System.Drawing.Point(80, 144)
        Me.DateField2Box.Name = "DateField2Box"
        Me.DateField2Box.Size = New System.Drawing.Size(136, 24)
        Me.DateField2Box.TabIndex = 72
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 144)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 16)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "Date Field 2"
        '
        'DateField1Box
        '
        Appearance12.FontData.SizeInPoints = 10.0!
        Me.DateField1Box.Appearance = Appearance12
        Me.DateField1Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateField1Box.Location = New System.Drawing.Point(80, 120)
        Me.DateField1Box.Name = "DateField1Box"
        Me.DateField1Box.Size = New System.Drawing.Size(136, 24)
        Me.DateField1Box.TabIndex = 70
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 120)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 16)
        Me.Label26.TabIndex = 69
        Me.Label26.Text = "Date Field 1"
        '
        'TextField2Box
        '
        Appearance13.FontData.SizeInPoints = 10.0!
        Me.TextField2Box.Appearance = Appearance13
        Me.TextField2Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextField2Box.Location = New System.Drawing.Point(80, 96)
        Me.TextField2Box.Name = "TextField2Box"
        Me.TextField2Box.Size = New System.Drawing.Size(136, 24)
        Me.TextField2Box.TabIndex = 68
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 96)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 16)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "Text Field 2"
        '
        'TextField1Box
        '
        Appearance14.FontData.SizeInPoints = 10.0!
        Me.TextField1Box.Appearance = Appearance14
        Me.TextField1Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextField1Box.Location = New System.Drawing.Point(80, 72)
        Me.TextField1Box.Name = "TextField1Box"
        Me.TextField1Box.Size = New System.Drawing.Size(136, 24)
        Me.TextField1Box.TabIndex = 66
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 16)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Text Field 1"
        '
        'OrganizationBox
        '
        Appearance15.FontData.SizeInPoints = 10.0!
        Me.OrganizationBox.Appearance = Appearance15
        Me.OrganizationBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrganizationBox.Location = New System.Drawing.Point(120, 24)
        Me.OrganizationBox.Name = "OrganizationBox"
        Me.OrganizationBox.Size = New System.Drawing.Size(256, 24)
        Me.OrganizationBox.TabIndex = 64
        Me.OrganizationBox.Text = "The Acme Association"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 16)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "Organization Name"
        '
        'AllowAutoLogonCheckbox
        '
        Me.AllowAutoLogonCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.AllowAutoLogonCheckbox.Location = New System.Drawing.Point(240, 72)
        Me.AllowAutoLogonCheckbox.Name = "AllowAutoLogonCheckbox"
        Me.AllowAutoLogonCheckbox.Size = New System.Drawing.Size(128, 20)
        Me.AllowAutoLogonCheckbox.TabIndex = 75
        Me.AllowAutoLogonCheckbox.Text = "Allow Auto-Logon"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(240, 104)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(144, 16)
        Me.Label38.TabIndex = 76
        Me.Label38.Text = "Default Informal Salutation"
        '
        'InformalSalutationOptionSet
        '
        Appearance16.FontData.SizeInPoints = 9.0!
        Me.InformalSalutationOptionSet.Appearance = Appearance16
        Me.InformalSalutationOptionSet.BackColor = System.Drawing.Color.Transparent
        Me.InformalSalutationOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.InformalSalutationOptionSet.ItemAppearance = Appearance17
        ValueListItem13.DataValue = CType(1, Short)
        ValueListItem13.DisplayText = "Honorific Last Name (Mr. Smith)"
        ValueListItem14.DataValue = CType(0, Short)
        ValueListItem14.DisplayText = "First Name (Robert)"
        Me.InformalSalutationOptionSet.Items.Add(ValueListItem13)
        Me.InformalSalutationOptionSet.Items.Add(ValueListItem14)
        Me.InformalSalutationOptionSet.Location = New System.Drawing.Point(240, 120)
        Me.InformalSalutationOptionSet.Name = "InformalSalutationOptionSet"
        Me.InformalSalutationOptionSet.Size = New System.Drawing.Size(200, 32)
        Me.InformalSalutationOptionSet.TabIndex = 96
        '
        'UltraTabPageControl27
        '
        Me.UltraTabPageControl27.Controls.Add(Me.UltraGroupBox13)
        Me.UltraTabPageControl27.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl27.Name = "UltraTabPageControl27"
        Me.UltraTabPageControl27.Size = New System.Drawing.Size(704, 532)
        '
        'UltraGroupBox13
        '
        Me.UltraGroupBox13.Controls.Add(Me.PurchaseLink)
        Me.UltraGroupBox13.Controls.Add(Me.LicenseNumberBox)
        Me.UltraGroupBox13.Controls.Add(Me.Label37)
        Me.UltraGroupBox13.Controls.Add(Me.LicenseeBox)
        Me.UltraGroupBox13.Controls.Add(Me.Label36)
        Me.UltraGroupBox13.Controls.Add(Me.UltraLabel53)
        Me.UltraGroupBox13.Location = New System.Drawing.Point(16, 16)
        Me.UltraGroupBox13.Name = "UltraGroupBox13"
        Me.UltraGroupBox13.Size = New System.Drawing.Size(432, 141)
        Me.UltraGroupBox13.SupportThemes = False
        Me.UltraGroupBox13.TabIndex = 23
        Me.UltraGroupBox13.Text = "MARS Network License"
        '
        'PurchaseLink
        '
        Me.PurchaseLink.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.PurchaseLink.Location = New System.Drawing.Point(312, 56)
        Me.PurchaseLink.Name = "PurchaseLink"
        Me.PurchaseLink.Size = New System.Drawing.Size(104, 16)
        Me.PurchaseLink.TabIndex = 78
        Me.PurchaseLink.TabStop = True
        Me.PurchaseLink.Text = "Purchase License"
        '
        'LicenseNumberBox
        '
        Appearance18.FontData.SizeInPoints = 10.0!
        Me.LicenseNumberBox.Appearance = Appearance18
        Me.LicenseNumberBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseNumberBox.Location = New System.Drawing.Point(104, 56)
        Me.LicenseNumberBox.Name = "LicenseNumberBox"
        Me.LicenseNumberBox.Size = New System.Drawing.Size(200, 24)
        Me.LicenseNumberBox.TabIndex = 76
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(8, 56)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(88, 16)
        Me.Label37.TabIndex = 75
        Me.Label37.Text = "License Number"
        '
        'LicenseeBox
        '
        Appearance19.FontData.SizeInPoints = 10.0!
        Me.LicenseeBox.Appearance = Appearance19
        Me.LicenseeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseeBox.Location = New System.Drawing.Point(104, 24)
        Me.LicenseeBox.Name = "LicenseeBox"
        Me.LicenseeBox.Size = New System.Drawing.Size(312, 24)
        Me.LicenseeBox.TabIndex = 74
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(8, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 16)
        Me.Label36.TabIndex = 73
        Me.Label36.Text = "Licensee"
        '
        'UltraLabel53
        '
        Me.UltraLabel53.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel53.Location = New System.Drawing.Point(11, 97)
        Me.UltraLabel53.Name = "UltraLabel53"
        Me.UltraLabel53.Size = New System.Drawing.Size(336, 38)
        Me.UltraLabel53.TabIndex = 24
        Me.UltraLabel53.Text = "For networked, multi-user use a network license is required. All copies of MARS i" & _
            "nclude a single user license."
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.WelcomeRichTextBox)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(94, 2)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(565, 532)
        '
        'WelcomeRichTextBox
        '
        Me.WelcomeRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.WelcomeRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WelcomeRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.WelcomeRichTextBox.Name = "WelcomeRichTextBox"
        Me.WelcomeRichTextBox.ReadOnly = True
        Me.WelcomeRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.WelcomeRichTextBox.TabIndex = 4
        Me.WelcomeRichTextBox.Text = ""
        '
        'UltraTabPageControl29
        '
        Me.UltraTabPageControl29.Controls.Add(Me.StartHereRichTextBox)
        Me.UltraTabPageControl29.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl29.Name = "UltraTabPageControl29"
        Me.UltraTabPageControl29.Size = New System.Drawing.Size(565, 532)
        '
        'StartHereRichTextBox
        '
        Me.StartHereRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.StartHereRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StartHereRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.StartHereRichTextBox.Name = "StartHereRichTextBox"
        Me.StartHereRichTextBox.ReadOnly = True
        Me.StartHereRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.StartHereRichTextBox.TabIndex = 5
        Me.StartHereRichTextBox.Text = ""
        '
        'UltraTabPageControl17
        '
        Me.UltraTabPageControl17.Controls.Add(Me.LookupRichTextBox)
        Me.UltraTabPageControl17.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl17.Name = "UltraTabPageControl17"
        Me.UltraTabPageControl17.Size = New System.Drawing.Size(565, 532)
        '
        'LookupRichTextBox
        '
        Me.LookupRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.LookupRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LookupRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.LookupRichTextBox.Name = "LookupRichTextBox"
        Me.LookupRichTextBox.ReadOnly = True
        Me.LookupRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.LookupRichTextBox.TabIndex = 5
        Me.LookupRichTextBox.Text = ""
        '
        'UltraTabPageControl30
        '
        Me.UltraTabPageControl30.Controls.Add(Me.RichTextBox1)
        Me.UltraTabPageControl30.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl30.Name = "UltraTabPageControl30"
        Me.UltraTabPageControl30.Size = New System.Drawing.Size(565, 532)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(56, 16)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(472, 504)
        Me.RichTextBox1.TabIndex = 6
        Me.RichTextBox1.Text = ""
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.RichTextBox2)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(565, 532)
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(56, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(472, 504)
        Me.RichTextBox2.TabIndex = 6
        Me.RichTextBox2.Text = ""
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.RichTextBox3)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(565, 532)
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Location = New System.Drawing.Point(56, 16)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.Size = New System.Drawing.Size(472, 504)
        Me.RichTextBox3.TabIndex = 6
        Me.RichTextBox3.Text = ""
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.NamesRichTextBox)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(565, 532)
        '
        'NamesRichTextBox
        '
        Me.NamesRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.NamesRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NamesRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.NamesRichTextBox.Name = "NamesRichTextBox"
        Me.NamesRichTextBox.ReadOnly = True
        Me.NamesRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.NamesRichTextBox.TabIndex = 5
        Me.NamesRichTextBox.Text = ""
        '
        'UltraTabPageControl14
        '
        Me.UltraTabPageControl14.Controls.Add(Me.ActivityRichTextBox)
        Me.UltraTabPageControl14.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl14.Name = "UltraTabPageControl14"
        Me.UltraTabPageControl14.Size = New System.Drawing.Size(565, 532)
        '
        'ActivityRichTextBox
        '
        Me.ActivityRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.ActivityRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ActivityRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.ActivityRichTextBox.Name = "ActivityRichTextBox"
        Me.ActivityRichTextBox.ReadOnly = True
        Me.ActivityRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.ActivityRichTextBox.TabIndex = 6
        Me.ActivityRichTextBox.Text = ""
        '
        'UltraTabPageControl16
        '
        Me.UltraTabPageControl16.Controls.Add(Me.SetupRichTextBox)
        Me.UltraTabPageControl16.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl16.Name = "UltraTabPageControl16"
        Me.UltraTabPageControl16.Size = New System.Drawing.Size(565, 532)
        '
        'SetupRichTextBox
        '
        Me.SetupRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.SetupRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.SetupRichTextBox.Name = "SetupRichTextBox"
        Me.SetupRichTextBox.ReadOnly = True
        Me.SetupRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.SetupRichTextBox.TabIndex = 6
        Me.SetupRichTextBox.Text = ""
        '
        'UltraTabPageControl15
        '
        Me.UltraTabPageControl15.Controls.Add(Me.MembershipRichTextBox)
        Me.UltraTabPageControl15.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl15.Name = "UltraTabPageControl15"
        Me.UltraTabPageControl15.Size = New System.Drawing.Size(565, 532)
        '
        'MembershipRichTextBox
        '
        Me.MembershipRichTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.MembershipRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MembershipRichTextBox.Location = New System.Drawing.Point(56, 16)
        Me.MembershipRichTextBox.Name = "MembershipRichTextBox"
        Me.MembershipRichTextBox.ReadOnly = True
        Me.MembershipRichTextBox.Size = New System.Drawing.Size(472, 504)
        Me.MembershipRichTextBox.TabIndex = 6
        Me.MembershipRichTextBox.Text = ""
        '
        'UltraTabPageControl19
        '
        Me.UltraTabPageControl19.Controls.Add(Me.LicenseRichTextbox)
        Me.UltraTabPageControl19.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl19.Name = "UltraTabPageControl19"
        Me.UltraTabPageControl19.Size = New System.Drawing.Size(565, 532)
        '
        'LicenseRichTextbox
        '
        Me.LicenseRichTextbox.BackColor = System.Drawing.SystemColors.Control
        Me.LicenseRichTextbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LicenseRichTextbox.Location = New System.Drawing.Point(56, 16)
        Me.LicenseRichTextbox.Name = "LicenseRichTextbox"
        Me.LicenseRichTextbox.ReadOnly = True
        Me.LicenseRichTextbox.Size = New System.Drawing.Size(472, 504)
        Me.LicenseRichTextbox.TabIndex = 6
        Me.LicenseRichTextbox.Text = ""
        '
        'UltraTabPageControl25
        '
        Me.UltraTabPageControl25.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl25.Controls.Add(Me.PictureBox1)
        Me.UltraTabPageControl25.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl25.Name = "UltraTabPageControl25"
        Me.UltraTabPageControl25.Size = New System.Drawing.Size(565, 532)
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.LicenseNumberLabel)
        Me.UltraGroupBox1.Controls.Add(Me.LicensedToLabel)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel48)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel47)
        Me.UltraGroupBox1.Controls.Add(Me.EmailLinkLabel)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel45)
        Me.UltraGroupBox1.Controls.Add(Me.WebsiteLinkLabel)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel44)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel43)
        Me.UltraGroupBox1.Controls.Add(Me.MARSVersionLabel)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(24, 88)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(328, 184)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 1
        '
        'LicenseNumberLabel
        '
        Me.LicenseNumberLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseNumberLabel.Location = New System.Drawing.Point(80, 144)
        Me.LicenseNumberLabel.Name = "LicenseNumberLabel"
        Me.LicenseNumberLabel.Size = New System.Drawing.Size(208, 16)
        Me.LicenseNumberLabel.TabIndex = 9
        '
        'LicensedToLabel
        '
        Me.LicensedToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicensedToLabel.Location = New System.Drawing.Point(80, 120)
        Me.LicensedToLabel.Name = "LicensedToLabel"
        Me.LicensedToLabel.Size = New System.Drawing.Size(240, 16)
        Me.LicensedToLabel.TabIndex = 8
        Me.LicensedToLabel.UseMnemonic = False
        '
        'UltraLabel48
        '
        Me.UltraLabel48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel48.Location = New System.Drawing.Point(8, 136)
        Me.UltraLabel48.Name = "UltraLabel48"
        Me.UltraLabel48.Size = New System.Drawing.Size(64, 32)
        Me.UltraLabel48.TabIndex = 7
        Me.UltraLabel48.Text = "License Number"
        '
        'UltraLabel47
        '
        Me.UltraLabel47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel47.Location = New System.Drawing.Point(8, 120)
        Me.UltraLabel47.Name = "UltraLabel47"
        Me.UltraLabel47.Size = New System.Drawing.Size(68, 16)
        Me.UltraLabel47.TabIndex = 6
        Me.UltraLabel47.Text = "Licensed to"
        '
        'EmailLinkLabel
        '
        Me.EmailLinkLabel.Location = New System.Drawing.Point(80, 96)
        Me.EmailLinkLabel.Name = "EmailLinkLabel"
        Me.EmailLinkLabel.Size = New System.Drawing.Size(160, 16)
        Me.EmailLinkLabel.TabIndex = 5
        Me.EmailLinkLabel.TabStop = True
        Me.EmailLinkLabel.Text = "support@contoso.example"
        '
        'UltraLabel45
        '
        Me.UltraLabel45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel45.Location = New System.Drawing.Point(8, 96)
        Me.UltraLabel45.Name = "UltraLabel45"
        Me.UltraLabel45.Size = New System.Drawing.Size(68, 16)
        Me.UltraLabel45.TabIndex = 4
        Me.UltraLabel45.Text = "Email"
        '
        'WebsiteLinkLabel
        '
        Me.WebsiteLinkLabel.Location = New System.Drawing.Point(80, 72)
        Me.WebsiteLinkLabel.Name = "WebsiteLinkLabel"
        Me.WebsiteLinkLabel.Size = New System.Drawing.Size(160, 16)
        Me.WebsiteLinkLabel.TabIndex = 3
        Me.WebsiteLinkLabel.TabStop = True
        Me.WebsiteLinkLabel.Text = "www.contoso.example/mars"
        '
        'UltraLabel44
        '
        Me.UltraLabel44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel44.Location = New System.Drawing.Point(8, 72)
        Me.UltraLabel44.Name = "UltraLabel44"
        Me.UltraLabel44.Size = New System.Drawing.Size(68, 24)
        Me.UltraLabel44.TabIndex = 2
        Me.UltraLabel44.Text = "Website"
        '
        'UltraLabel43
        '
        Me.UltraLabel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel43.Location = New System.Drawing.Point(8, 32)
        Me.UltraLabel43.Name = "UltraLabel43"
        Me.UltraLabel43.Size = New System.Drawing.Size(288, 32)
        Me.UltraLabel43.TabIndex = 1
        Me.UltraLabel43.Text = "Copyright © 1999-2010 Contoso Ltd." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All rights reserved."
        '
        'MARSVersionLabel
        '
        Me.MARSVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MARSVersionLabel.Location = New System.Drawing.Point(8, 8)
        Me.MARSVersionLabel.Name = "MARSVersionLabel"
        Me.MARSVersionLabel.Size = New System.Drawing.Size(208, 24)
        Me.MARSVersionLabel.TabIndex = 0
        Me.MARSVersionLabel.Text = "MARS Version"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(24, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(328, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.AutoScroll = True
        Me.UltraTabPageControl1.Controls.Add(Me.AnchorCornerLabel)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox23)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox19)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox12)
        Me.UltraTabPageControl1.Controls.Add(Me.UpgradeLink)
        Me.UltraTabPageControl1.Controls.Add(Me.UpgradeLabel)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox10)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox9)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox8)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox7)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox6)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox5)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl1.Controls.Add(Me.LookupResultsLabel)
        Me.UltraTabPageControl1.Controls.Add(Me.LookupResultsGrid)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(820, 584)
        '
        'AnchorCornerLabel
        '
        Me.AnchorCornerLabel.BackColor = System.Drawing.Color.Transparent
        Me.AnchorCornerLabel.Location = New System.Drawing.Point(804, 561)
        Me.AnchorCornerLabel.Name = "AnchorCornerLabel"
        Me.AnchorCornerLabel.Size = New System.Drawing.Size(6, 6)
        Me.AnchorCornerLabel.TabIndex = 109
        '
        'UltraGroupBox23
        '
        Me.UltraGroupBox23.Controls.Add(Me.MembershipOptionSet)
        Me.UltraGroupBox23.Location = New System.Drawing.Point(416, 184)
        Me.UltraGroupBox23.Name = "UltraGroupBox23"
        Me.UltraGroupBox23.Size = New System.Drawing.Size(88, 88)
        Me.UltraGroupBox23.SupportThemes = False
        Me.UltraGroupBox23.TabIndex = 108
        Me.UltraGroupBox23.Text = "Members"
        '
        'MembershipOptionSet
        '
        Appearance20.FontData.SizeInPoints = 9.0!
        Me.MembershipOptionSet.Appearance = Appearance20
        Me.MembershipOptionSet.BackColor = System.Drawing.Color.Transparent
        Me.MembershipOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.MembershipOptionSet.ItemAppearance = Appearance21
        ValueListItem15.DataValue = "E"
        ValueListItem15.DisplayText = "Everyone"
        ValueListItem16.DataValue = "M"
        ValueListItem16.DisplayText = "Members"
        ValueListItem17.DataValue = "N"
        ValueListItem17.DisplayText = "Non-Mem"
        Me.MembershipOptionSet.Items.Add(ValueListItem15)
        Me.MembershipOptionSet.Items.Add(ValueListItem16)
        Me.MembershipOptionSet.Items.Add(ValueListItem17)
        Me.MembershipOptionSet.Location = New System.Drawing.Point(8, 20)
        Me.MembershipOptionSet.Name = "MembershipOptionSet"
        Me.MembershipOptionSet.Size = New System.Drawing.Size(80, 48)
        Me.MembershipOptionSet.TabIndex = 93
        '
        'UltraGroupBox19
        '
        Me.UltraGroupBox19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox19.Controls.Add(Me.LookupProgressBar)
        Me.UltraGroupBox19.Location = New System.Drawing.Point(704, 502)
        Me.UltraGroupBox19.Name = "UltraGroupBox19"
        Me.UltraGroupBox19.Size = New System.Drawing.Size(104, 56)
        Me.UltraGroupBox19.SupportThemes = False
        Me.UltraGroupBox19.TabIndex = 105
        Me.UltraGroupBox19.Text = "Progress"
        '
        'LookupProgressBar
        '
        Appearance42.BackColor = System.Drawing.Color.White
        Me.LookupProgressBar.Appearance = Appearance42
        Me.LookupProgressBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Appearance43.BackColor = System.Drawing.Color.LightSeaGreen
        Me.LookupProgressBar.FillAppearance = Appearance43
        Me.LookupProgressBar.Location = New System.Drawing.Point(8, 26)
        Me.LookupProgressBar.Name = "LookupProgressBar"
        Me.LookupProgressBar.Size = New System.Drawing.Size(88, 18)
        Me.LookupProgressBar.TabIndex = 104
        Me.LookupProgressBar.Text = "[Formatted]"
        Me.LookupProgressBar.TextVisible = False
        '
        'UltraGroupBox12
        '
        Me.UltraGroupBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox12.Controls.Add(Me.SetLookupYesButton)
        Me.UltraGroupBox12.Controls.Add(Me.SetLookupNoButton)
        Me.UltraGroupBox12.Location = New System.Drawing.Point(512, 502)
        Me.UltraGroupBox12.Name = "UltraGroupBox12"
        Me.UltraGroupBox12.Size = New System.Drawing.Size(192, 56)
        Me.UltraGroupBox12.SupportThemes = False
        Me.UltraGroupBox12.TabIndex = 103
        Me.UltraGroupBox12.Text = "Edit Activity lookup flag"
        '
        'SetLookupYesButton
        '
        Me.SetLookupYesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance44.FontData.BoldAsString = "True"
        Appearance44.FontData.SizeInPoints = 10.0!
        Appearance44.ForeColor = System.Drawing.Color.ForestGreen
        Me.SetLookupYesButton.Appearance = Appearance44
        Me.SetLookupYesButton.Location = New System.Drawing.Point(104, 24)
    End Sub

End Class
