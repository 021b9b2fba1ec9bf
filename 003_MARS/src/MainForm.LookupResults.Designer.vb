Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("SearchTable", -1)
		Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ID")
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Dim UltraTab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Dim UltraTab41 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Dim UltraTab51 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Me.MembershipDateTo.Value = resources.GetObject("MembershipDateTo.Value")
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(144, 40)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(38, 16)
		Me.Label1.TabIndex = 81
		Me.Label1.Text = "MS Dt"
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(281, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(26, 16)
		Me.Label4.TabIndex = 80
		Me.Label4.Text = "To"
		Appearance79.FontData.SizeInPoints = 10.0!
		Appearance79.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
		Me.MembershipDateFrom.Appearance = Appearance79
		Me.MembershipDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.MembershipDateFrom.CalendarLook = Me.UltraCalendarLook1
		Me.MembershipDateFrom.DateButtons.Add(DateButton1)
		Me.MembershipDateFrom.Location = New System.Drawing.Point(183, 38)
		Me.MembershipDateFrom.Name = "MembershipDateFrom"
		Me.MembershipDateFrom.NonAutoSizeHeight = 24
		Me.MembershipDateFrom.NullDateLabel = ""
		Me.MembershipDateFrom.Size = New System.Drawing.Size(98, 21)
		Me.MembershipDateFrom.TabIndex = 26
		Me.MembershipDateFrom.Tag = "sql where [Name].[MembershipDate] >= #@Value@#"
		Me.MembershipDateFrom.Value = resources.GetObject("MembershipDateFrom.Value")
		Me.UltraGroupBox5.Controls.Add(Me.DuplicateAddressesCheckbox)
		Me.UltraGroupBox5.Location = New System.Drawing.Point(288, 144)
		Me.UltraGroupBox5.Name = "UltraGroupBox5"
		Me.UltraGroupBox5.Size = New System.Drawing.Size(216, 40)
		Me.UltraGroupBox5.SupportThemes = False
		Me.UltraGroupBox5.TabIndex = 95
		Me.UltraGroupBox5.Text = "Exclude"
		Me.DuplicateAddressesCheckbox.BackColor = System.Drawing.Color.Transparent
		Me.DuplicateAddressesCheckbox.Location = New System.Drawing.Point(16, 16)
		Me.DuplicateAddressesCheckbox.Name = "DuplicateAddressesCheckbox"
		Me.DuplicateAddressesCheckbox.Size = New System.Drawing.Size(136, 20)
		Me.DuplicateAddressesCheckbox.TabIndex = 25
		Me.DuplicateAddressesCheckbox.Text = "Duplicate Addresses"
		Me.UltraGroupBox4.Controls.Add(Me.UltraGroupBox24)
		Me.UltraGroupBox4.Controls.Add(Me.LookupOptionSet)
		Me.UltraGroupBox4.Controls.Add(Me.LookupButton)
		Me.UltraGroupBox4.Controls.Add(Me.ClearButton)
		Me.UltraGroupBox4.Location = New System.Drawing.Point(288, 16)
		Me.UltraGroupBox4.Name = "UltraGroupBox4"
		Me.UltraGroupBox4.Size = New System.Drawing.Size(216, 128)
		Me.UltraGroupBox4.SupportThemes = False
		Me.UltraGroupBox4.TabIndex = 94
		Me.UltraGroupBox4.Text = "Lookup"
		Me.UltraGroupBox24.Controls.Add(Me.SortOptionSet)
		Me.UltraGroupBox24.Location = New System.Drawing.Point(8, 56)
		Me.UltraGroupBox24.Name = "UltraGroupBox24"
		Me.UltraGroupBox24.Size = New System.Drawing.Size(104, 72)
		Me.UltraGroupBox24.SupportThemes = False
		Me.UltraGroupBox24.TabIndex = 109
		Me.UltraGroupBox24.Text = "Sort By"
		Appearance83.FontData.SizeInPoints = 9.0!
		Me.SortOptionSet.Appearance = Appearance83
		Me.SortOptionSet.BackColor = System.Drawing.Color.Transparent
		Me.SortOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.SortOptionSet.ItemAppearance = Appearance75
		ValueListItem7.DataValue = "N"
		ValueListItem7.DisplayText = "Name"
		ValueListItem8.DataValue = "Z"
		ValueListItem8.DisplayText = "Zip,Name"
		ValueListItem9.DataValue = "ID"
		ValueListItem9.DisplayText = "ID"
		Me.SortOptionSet.Items.Add(ValueListItem7)
		Me.SortOptionSet.Items.Add(ValueListItem8)
		Me.SortOptionSet.Items.Add(ValueListItem9)
		Me.SortOptionSet.Location = New System.Drawing.Point(8, 16)
		Me.SortOptionSet.Name = "SortOptionSet"
		Me.SortOptionSet.Size = New System.Drawing.Size(88, 48)
		Me.SortOptionSet.TabIndex = 93
		Appearance82.FontData.SizeInPoints = 9.0!
		Me.LookupOptionSet.Appearance = Appearance82
		Me.LookupOptionSet.BackColor = System.Drawing.Color.Transparent
		Me.LookupOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Appearance77.FontData.SizeInPoints = 10.0!
		Me.LookupOptionSet.ItemAppearance = Appearance77
		ValueListItem10.DataValue = "N"
		ValueListItem10.DisplayText = "Names"
		ValueListItem11.DataValue = "A"
		ValueListItem11.DisplayText = "Activity"
		Me.LookupOptionSet.Items.Add(ValueListItem10)
		Me.LookupOptionSet.Items.Add(ValueListItem11)
		Me.LookupOptionSet.ItemSpacingVertical = 4
		Me.LookupOptionSet.Location = New System.Drawing.Point(16, 16)
		Me.LookupOptionSet.Name = "LookupOptionSet"
		Me.LookupOptionSet.Size = New System.Drawing.Size(72, 40)
		Me.LookupOptionSet.TabIndex = 94
		Me.LookupOptionSet.TextIndentation = 3
		Appearance81.FontData.BoldAsString = "True"
		Appearance81.FontData.SizeInPoints = 12.0!
		Appearance81.ForeColor = System.Drawing.Color.Peru
		Me.LookupButton.Appearance = Appearance81
		Me.LookupButton.Location = New System.Drawing.Point(128, 24)
		Me.LookupButton.Name = "LookupButton"
		Me.LookupButton.Size = New System.Drawing.Size(72, 48)
		Me.LookupButton.TabIndex = 55
		Me.LookupButton.Text = "Loo&kup"
		Appearance80.FontData.BoldAsString = "True"
		Appearance80.FontData.SizeInPoints = 12.0!
		Appearance80.ForeColor = System.Drawing.Color.DodgerBlue
		Me.ClearButton.Appearance = Appearance80
		Me.ClearButton.Location = New System.Drawing.Point(128, 80)
		Me.ClearButton.Name = "ClearButton"
		Me.ClearButton.Size = New System.Drawing.Size(72, 32)
		Me.ClearButton.TabIndex = 61
		Me.ClearButton.Text = "&Clear"
		Me.UltraGroupBox3.Controls.Add(Me.Label49)
		Me.UltraGroupBox3.Controls.Add(Me.LookupNameTypeBox)
		Me.UltraGroupBox3.Controls.Add(Me.OtherLookupCombo)
		Me.UltraGroupBox3.Controls.Add(Me.Label16)
		Me.UltraGroupBox3.Controls.Add(Me.Label22)
		Me.UltraGroupBox3.Controls.Add(Me.LookupZipFromBox)
		Me.UltraGroupBox3.Controls.Add(Me.LookupZipToBox)
		Me.UltraGroupBox3.Controls.Add(Me.OtherLookupBox)
		Me.UltraGroupBox3.Controls.Add(Me.Label20)
		Me.UltraGroupBox3.Controls.Add(Me.LookupCompanyBox)
		Me.UltraGroupBox3.Controls.Add(Me.Label19)
		Me.UltraGroupBox3.Controls.Add(Me.LookupCityBox)
		Me.UltraGroupBox3.Controls.Add(Me.LookupStateBox)
		Me.UltraGroupBox3.Controls.Add(Me.Label17)
		Me.UltraGroupBox3.Controls.Add(Me.MainLookupLastNameBox)
		Me.UltraGroupBox3.Controls.Add(Me.Label15)
		Me.UltraGroupBox3.Controls.Add(Me.MainLookupFirstNameBox)
		Me.UltraGroupBox3.Controls.Add(Me.NoTransactionDateFrom)
		Me.UltraGroupBox3.Controls.Add(Me.Label39)
		Me.UltraGroupBox3.Controls.Add(Me.UltraGroupBox21)
		Me.UltraGroupBox3.Location = New System.Drawing.Point(8, 16)
		Me.UltraGroupBox3.Name = "UltraGroupBox3"
		Me.UltraGroupBox3.Size = New System.Drawing.Size(272, 168)
		Me.UltraGroupBox3.SupportThemes = False
		Me.UltraGroupBox3.TabIndex = 93
		Me.UltraGroupBox3.Text = "Contact"
		Me.Label49.BackColor = System.Drawing.Color.Transparent
		Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label49.Location = New System.Drawing.Point(192, 24)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(32, 16)
		Me.Label49.TabIndex = 115
		Me.Label49.Text = "Type"
		Appearance76.FontData.SizeInPoints = 10.0!
		Me.LookupNameTypeBox.Appearance = Appearance76
		Me.LookupNameTypeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupNameTypeBox.Location = New System.Drawing.Point(224, 24)
		Me.LookupNameTypeBox.Name = "LookupNameTypeBox"
		Me.LookupNameTypeBox.Size = New System.Drawing.Size(40, 24)
		Me.LookupNameTypeBox.TabIndex = 5
		Me.LookupNameTypeBox.Tag = "sql where [Name].[NameType]  LIKE  '@Value@%'"
		Appearance87.FontData.SizeInPoints = 10.0!
		Me.OtherLookupCombo.Appearance = Appearance87
		Me.OtherLookupCombo.DropDownListWidth = 150
		Me.OtherLookupCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
		Me.OtherLookupCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Appearance88.ForeColor = System.Drawing.Color.Black
		Me.OtherLookupCombo.ItemAppearance = Appearance88
		ValueListItem25.DataValue = ""
		Appearance89.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
		ValueListItem26.Appearance = Appearance89
		ValueListItem26.DataValue = "Title"
		ValueListItem26.DisplayText = "Title"
		ValueListItem27.DataValue = "MasterNameID"
		ValueListItem27.DisplayText = "Primary Name ID"
		ValueListItem16.DataValue = "MasterRelationship"
		ValueListItem16.DisplayText = "Relationship"
		ValueListItem17.DataValue = "MainEmail"
		ValueListItem17.DisplayText = "Main Email"
		ValueListItem18.DataValue = "AltEmail"
		ValueListItem18.DisplayText = "Alt Email"
		ValueListItem19.DataValue = "Honorific"
		ValueListItem19.DisplayText = "Honorific"
		ValueListItem20.DataValue = "StreetAddress"
		ValueListItem20.DisplayText = "Street Address"
		ValueListItem21.DataValue = "MainPhone"
		ValueListItem21.DisplayText = "Main Phone"
		ValueListItem22.DataValue = "AltPhone"
		ValueListItem22.DisplayText = "Alt Phone"
		ValueListItem23.DataValue = "Country"
		ValueListItem23.DisplayText = "Country"
		ValueListItem24.DataValue = "NameBatch"
		ValueListItem24.DisplayText = "Import Batch"
		Me.OtherLookupCombo.Items.Add(ValueListItem25)
		Me.OtherLookupCombo.Items.Add(ValueListItem26)
		Me.OtherLookupCombo.Items.Add(ValueListItem27)
		Me.OtherLookupCombo.Items.Add(ValueListItem16)
		Me.OtherLookupCombo.Items.Add(ValueListItem17)
		Me.OtherLookupCombo.Items.Add(ValueListItem18)
		Me.OtherLookupCombo.Items.Add(ValueListItem19)
		Me.OtherLookupCombo.Items.Add(ValueListItem20)
		Me.OtherLookupCombo.Items.Add(ValueListItem21)
		Me.OtherLookupCombo.Items.Add(ValueListItem22)
		Me.OtherLookupCombo.Items.Add(ValueListItem23)
		Me.OtherLookupCombo.Items.Add(ValueListItem24)
		Me.OtherLookupCombo.LimitToList = True
		Me.OtherLookupCombo.Location = New System.Drawing.Point(8, 136)
		Me.OtherLookupCombo.Name = "OtherLookupCombo"
		Me.OtherLookupCombo.Size = New System.Drawing.Size(80, 24)
		Me.OtherLookupCombo.TabIndex = 16
		Me.Label16.BackColor = System.Drawing.Color.Gray
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.Location = New System.Drawing.Point(124, 106)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(8, 2)
		Me.Label16.TabIndex = 79
		Me.Label16.Text = "--"
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.Location = New System.Drawing.Point(8, 96)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(56, 16)
		Me.Label22.TabIndex = 78
		Me.Label22.Text = "Zip Fr-To"
		Appearance86.FontData.SizeInPoints = 10.0!
		Me.LookupZipFromBox.Appearance = Appearance86
		Me.LookupZipFromBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupZipFromBox.Location = New System.Drawing.Point(64, 96)
		Me.LookupZipFromBox.Name = "LookupZipFromBox"
		Me.LookupZipFromBox.Size = New System.Drawing.Size(56, 24)
		Me.LookupZipFromBox.TabIndex = 12
		Me.LookupZipFromBox.Tag = "sql where Left([Name].[Zip], 5) >= '@Value@'"
		Appearance91.FontData.SizeInPoints = 10.0!
		Me.LookupZipToBox.Appearance = Appearance91
		Me.LookupZipToBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupZipToBox.Location = New System.Drawing.Point(136, 96)
		Me.LookupZipToBox.Name = "LookupZipToBox"
		Me.LookupZipToBox.Size = New System.Drawing.Size(56, 24)
		Me.LookupZipToBox.TabIndex = 14
		Me.LookupZipToBox.Tag = "sql where Left([Name].[Zip], 5) <= '@Value@'"
		Appearance78.FontData.SizeInPoints = 10.0!
		Me.OtherLookupBox.Appearance = Appearance78
		Me.OtherLookupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OtherLookupBox.Location = New System.Drawing.Point(88, 136)
		Me.OtherLookupBox.Name = "OtherLookupBox"
		Me.OtherLookupBox.Size = New System.Drawing.Size(72, 24)
		Me.OtherLookupBox.TabIndex = 18
		Me.OtherLookupBox.Tag = ""
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.Location = New System.Drawing.Point(8, 48)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(56, 16)
		Me.Label20.TabIndex = 72
		Me.Label20.Text = "Comp/Org"
		Appearance8.FontData.SizeInPoints = 10.0!
		Me.LookupCompanyBox.Appearance = Appearance8
		Me.LookupCompanyBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupCompanyBox.Location = New System.Drawing.Point(64, 48)
		Me.LookupCompanyBox.Name = "LookupCompanyBox"
		Me.LookupCompanyBox.Size = New System.Drawing.Size(128, 24)
		Me.LookupCompanyBox.TabIndex = 6
		Me.LookupCompanyBox.Tag = "sql where [Name].[Company] LIKE '%@Value@%'"
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.Location = New System.Drawing.Point(8, 72)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(56, 16)
		Me.Label19.TabIndex = 70
		Me.Label19.Text = "City/State"
		Appearance69.FontData.SizeInPoints = 10.0!
		Me.LookupCityBox.Appearance = Appearance69
		Me.LookupCityBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupCityBox.Location = New System.Drawing.Point(64, 72)
		Me.LookupCityBox.Name = "LookupCityBox"
		Me.LookupCityBox.Size = New System.Drawing.Size(96, 24)
		Me.LookupCityBox.TabIndex = 8
		Me.LookupCityBox.Tag = "sql where [Name].[City] LIKE '@Value@%'"
		Appearance70.FontData.SizeInPoints = 10.0!
		Me.LookupStateBox.Appearance = Appearance70
		Me.LookupStateBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupStateBox.Location = New System.Drawing.Point(160, 72)
		Me.LookupStateBox.Name = "LookupStateBox"
		Me.LookupStateBox.Size = New System.Drawing.Size(32, 24)
		Me.LookupStateBox.TabIndex = 10
		Me.LookupStateBox.Tag = "sql where [Name].[State] LIKE '@Value@%'"
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(8, 120)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(48, 16)
		Me.Label17.TabIndex = 66
		Me.Label17.Text = "Other"
		Appearance92.FontData.SizeInPoints = 10.0!
		Me.MainLookupLastNameBox.Appearance = Appearance92
		Me.MainLookupLastNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MainLookupLastNameBox.Location = New System.Drawing.Point(128, 24)
		Me.MainLookupLastNameBox.Name = "MainLookupLastNameBox"
		Me.MainLookupLastNameBox.Size = New System.Drawing.Size(64, 24)
		Me.MainLookupLastNameBox.TabIndex = 4
		Me.MainLookupLastNameBox.Tag = "sql where [Name].[LastName] LIKE '@Value@%'"
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(8, 24)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(56, 16)
		Me.Label15.TabIndex = 62
		Me.Label15.Text = "F/L Name"
		Appearance9.FontData.SizeInPoints = 10.0!
		Me.MainLookupFirstNameBox.Appearance = Appearance9
		Me.MainLookupFirstNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MainLookupFirstNameBox.Location = New System.Drawing.Point(64, 24)
		Me.MainLookupFirstNameBox.Name = "MainLookupFirstNameBox"
		Me.MainLookupFirstNameBox.Size = New System.Drawing.Size(64, 24)
		Me.MainLookupFirstNameBox.TabIndex = 2
		Me.MainLookupFirstNameBox.Tag = "sql where [Name].[FirstName] LIKE '@Value@%'"
		Appearance14.FontData.SizeInPoints = 10.0!
		Me.NoTransactionDateFrom.Appearance = Appearance14
		Me.NoTransactionDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.NoTransactionDateFrom.CalendarLook = Me.UltraCalendarLook1
		Me.NoTransactionDateFrom.DateButtons.Add(DateButton2)
		Me.NoTransactionDateFrom.Location = New System.Drawing.Point(168, 136)
		Me.NoTransactionDateFrom.Name = "NoTransactionDateFrom"
		Me.NoTransactionDateFrom.NonAutoSizeHeight = 24
		Me.NoTransactionDateFrom.NullDateLabel = ""
		Me.NoTransactionDateFrom.Size = New System.Drawing.Size(96, 21)
		Me.NoTransactionDateFrom.TabIndex = 20
		Me.NoTransactionDateFrom.Tag = "sql where [LastActivity].[LastActivityDate] <= #@Value@# or [LastActivity].[Last" & _
		"ActivityDate] IS NULL"
		Me.NoTransactionDateFrom.Value = resources.GetObject("NoTransactionDateFrom.Value")
		Me.Label39.BackColor = System.Drawing.Color.Transparent
		Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.Location = New System.Drawing.Point(168, 120)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(96, 13)
		Me.Label39.TabIndex = 113
		Me.Label39.Text = "NO Activity Since"
		Me.UltraGroupBox21.Controls.Add(Me.NameStatusOptionSet)
		Me.UltraGroupBox21.Location = New System.Drawing.Point(192, 48)
		Me.UltraGroupBox21.Name = "UltraGroupBox21"
		Me.UltraGroupBox21.Size = New System.Drawing.Size(72, 72)
		Me.UltraGroupBox21.SupportThemes = False
		Me.UltraGroupBox21.TabIndex = 106
		Me.UltraGroupBox21.Text = "Status"
		Appearance84.FontData.SizeInPoints = 9.0!
		Me.NameStatusOptionSet.Appearance = Appearance84
		Me.NameStatusOptionSet.BackColor = System.Drawing.Color.Transparent
		Me.NameStatusOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.NameStatusOptionSet.ItemAppearance = Appearance74
		ValueListItem1.DataValue = "A"
		ValueListItem1.DisplayText = "Active"
		ValueListItem2.DataValue = "I"
		ValueListItem2.DisplayText = "Inactive"
		ValueListItem3.DataValue = "All"
		ValueListItem3.DisplayText = "All"
		Me.NameStatusOptionSet.Items.Add(ValueListItem1)
		Me.NameStatusOptionSet.Items.Add(ValueListItem2)
		Me.NameStatusOptionSet.Items.Add(ValueListItem3)
		Me.NameStatusOptionSet.Location = New System.Drawing.Point(8, 18)
		Me.NameStatusOptionSet.Name = "NameStatusOptionSet"
		Me.NameStatusOptionSet.Size = New System.Drawing.Size(64, 48)
		Me.NameStatusOptionSet.TabIndex = 94
		Me.LookupResultsLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance85.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Appearance85.BackColor2 = System.Drawing.Color.White
		Appearance85.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance85.BorderColor = System.Drawing.Color.RosyBrown
		Me.LookupResultsLabel.Appearance = Appearance85
		Me.LookupResultsLabel.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None
		Me.LookupResultsLabel.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.InsetSoft
		Me.LookupResultsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupResultsLabel.InnerBorderPadding = New System.Drawing.Size(3, 3)
		Me.LookupResultsLabel.Location = New System.Drawing.Point(512, 0)
		Me.LookupResultsLabel.Name = "LookupResultsLabel"
		Me.LookupResultsLabel.Size = New System.Drawing.Size(296, 24)
		Me.LookupResultsLabel.TabIndex = 62
		Me.LookupResultsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		UltraGridColumn1.Header.VisiblePosition = 0
		UltraGridColumn1.Hidden = True
		UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1})
		Me.LookupResultsGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
		Me.LookupResultsGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		Me.LookupResultsGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
		Me.LookupResultsGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
		Me.LookupResultsGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.LookupResultsGrid.DisplayLayout.UseFixedHeaders = True
		Me.LookupResultsGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LookupResultsGrid.Location = New System.Drawing.Point(512, 32)
		Me.LookupResultsGrid.Name = "LookupResultsGrid"
		Me.LookupResultsGrid.Size = New System.Drawing.Size(296, 270)
		Me.LookupResultsGrid.TabIndex = 56
		Me.LookupResultsGrid.Text = "Double-click item to view - click headings to sort/freeze"
		Me.NameTabPageControl.AutoScroll = True
		Me.NameTabPageControl.Controls.Add(Me.UltraLabel50)
		Me.NameTabPageControl.Controls.Add(Me.UltraGroupBox16)
		Me.NameTabPageControl.Controls.Add(Me.DateEditedBox)
		Me.NameTabPageControl.Controls.Add(Me.DateCreatedBox)
		Me.NameTabPageControl.Controls.Add(Me.UltraLabel42)
		Me.NameTabPageControl.Controls.Add(Me.UltraLabel9)
		Me.NameTabPageControl.Controls.Add(Me.UltraGroupBox2)
		Me.NameTabPageControl.Controls.Add(Me.GoToButton)
		Me.NameTabPageControl.Controls.Add(Me.NameTabControl)
		Me.NameTabPageControl.Controls.Add(Me.UltraGroupBox11)
		Me.NameTabPageControl.Controls.Add(Me.UltraNumericEditor1)
		Me.NameTabPageControl.Controls.Add(Me.LookupCombo)
		Me.NameTabPageControl.Controls.Add(Me.ContactGroupBox)
		Me.NameTabPageControl.Controls.Add(Me.MembershipGroupBox)
		Me.NameTabPageControl.Controls.Add(Me.NameRecordNavigator)
		Me.NameTabPageControl.Controls.Add(Me.DatabaseOpenLabel)
		Me.NameTabPageControl.Location = New System.Drawing.Point(2, 30)
		Me.NameTabPageControl.Name = "NameTabPageControl"
		Me.NameTabPageControl.Size = New System.Drawing.Size(820, 584)
		Me.UltraLabel50.BackColor = System.Drawing.Color.Transparent
		Me.UltraLabel50.Location = New System.Drawing.Point(784, 568)
		Me.UltraLabel50.Name = "UltraLabel50"
		Me.UltraLabel50.Size = New System.Drawing.Size(24, 8)
		Me.UltraLabel50.TabIndex = 101
		Me.UltraGroupBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox16.Controls.Add(Me.DeleteNameButton)
		Me.UltraGroupBox16.Controls.Add(Me.UltraLabel46)
		Me.UltraGroupBox16.Controls.Add(Me.TransferToBox)
		Me.UltraGroupBox16.Location = New System.Drawing.Point(688, 440)
		Me.UltraGroupBox16.Name = "UltraGroupBox16"
		Me.UltraGroupBox16.Size = New System.Drawing.Size(128, 64)
		Me.UltraGroupBox16.SupportThemes = False
		Me.UltraGroupBox16.TabIndex = 100
		Appearance2.ForeColor = System.Drawing.Color.Tomato
		Me.DeleteNameButton.Appearance = Appearance2
		Me.DeleteNameButton.Location = New System.Drawing.Point(8, 8)
		Me.DeleteNameButton.Name = "DeleteNameButton"
		Me.DeleteNameButton.Size = New System.Drawing.Size(112, 24)
		Me.DeleteNameButton.TabIndex = 94
		Me.DeleteNameButton.Text = "&Delete Name"
		Me.UltraLabel46.BackColor = System.Drawing.Color.Transparent
		Me.UltraLabel46.Location = New System.Drawing.Point(8, 32)
		Me.UltraLabel46.Name = "UltraLabel46"
		Me.UltraLabel46.Size = New System.Drawing.Size(40, 28)
		Me.UltraLabel46.TabIndex = 96
		Me.UltraLabel46.Text = "Trans" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To"
		Appearance4.FontData.SizeInPoints = 10.0!
		Me.TransferToBox.Appearance = Appearance4
		Me.TransferToBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TransferToBox.Location = New System.Drawing.Point(48, 33)
		Me.TransferToBox.Name = "TransferToBox"
		Me.TransferToBox.Size = New System.Drawing.Size(72, 24)
		Me.TransferToBox.TabIndex = 95
		Me.DateEditedBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DateEditedBox.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
		Me.DateEditedBox.Location = New System.Drawing.Point(736, 544)
		Me.DateEditedBox.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
		Me.DateEditedBox.Name = "DateEditedBox"
		Me.DateEditedBox.ReadOnly = True
		Me.DateEditedBox.Size = New System.Drawing.Size(80, 23)
		Me.DateEditedBox.TabIndex = 99
		Me.DateCreatedBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DateCreatedBox.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
		Me.DateCreatedBox.Location = New System.Drawing.Point(736, 512)
		Me.DateCreatedBox.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
		Me.DateCreatedBox.Name = "DateCreatedBox"
		Me.DateCreatedBox.ReadOnly = True
		Me.DateCreatedBox.Size = New System.Drawing.Size(80, 23)
		Me.DateCreatedBox.TabIndex = 98
		Me.UltraLabel42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.UltraLabel42.BackColor = System.Drawing.Color.Transparent
		Me.UltraLabel42.Location = New System.Drawing.Point(688, 536)
		Me.UltraLabel42.Name = "UltraLabel42"
		Me.UltraLabel42.Size = New System.Drawing.Size(48, 32)
		Me.UltraLabel42.TabIndex = 97
		Me.UltraLabel42.Text = "Modify" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date"
		Me.UltraLabel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
		Me.UltraLabel9.Location = New System.Drawing.Point(688, 504)
		Me.UltraLabel9.Name = "UltraLabel9"
		Me.UltraLabel9.Size = New System.Drawing.Size(48, 32)
		Me.UltraLabel9.TabIndex = 96
		Me.UltraLabel9.Text = "Create" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date"
		Me.UltraGroupBox2.Controls.Add(Me.NameIDBox)
		Me.UltraGroupBox2.Location = New System.Drawing.Point(16, 16)
		Me.UltraGroupBox2.Name = "UltraGroupBox2"
		Me.UltraGroupBox2.Size = New System.Drawing.Size(184, 48)
		Me.UltraGroupBox2.SupportThemes = False
		Me.UltraGroupBox2.TabIndex = 93
		Me.UltraGroupBox2.Text = "Name ID"
		Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Appearance10.FontData.BoldAsString = "True"
		Appearance10.FontData.SizeInPoints = 10.0!
		Me.NameIDBox.Appearance = Appearance10
		Me.NameIDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NameIDBox.Location = New System.Drawing.Point(72, 16)
		Me.NameIDBox.Name = "NameIDBox"
		Me.NameIDBox.ReadOnly = True
		Me.NameIDBox.Size = New System.Drawing.Size(104, 24)
		Me.NameIDBox.TabIndex = 1
		Me.GoToButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GoToButton.Location = New System.Drawing.Point(64, 544)
		Me.GoToButton.Name = "GoToButton"
		Me.GoToButton.Size = New System.Drawing.Size(32, 24)
		Me.GoToButton.TabIndex = 92
		Me.GoToButton.Text = "->"
		Me.GoToButton.Visible = False
		Me.NameTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.NameTabControl.Controls.Add(Me.UltraTabSharedControlsPage4)
		Me.NameTabControl.Controls.Add(Me.UltraTabPageControl20)
		Me.NameTabControl.Controls.Add(Me.UltraTabPageControl21)
		Me.NameTabControl.Controls.Add(Me.UltraTabPageControl22)
		Me.NameTabControl.Controls.Add(Me.UltraTabPageControl23)
		Me.NameTabControl.Location = New System.Drawing.Point(16, 232)
		Me.NameTabControl.Name = "NameTabControl"
		Me.NameTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage4
		Me.NameTabControl.Size = New System.Drawing.Size(664, 296)
		Me.NameTabControl.TabIndex = 90
		Me.NameTabControl.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixed
		Me.NameTabControl.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
		UltraTab11.Key = "Activity"
		UltraTab11.TabPage = Me.UltraTabPageControl20
		UltraTab11.Text = "Activity"
		UltraTab21.Key = "Associates"
		UltraTab21.TabPage = Me.UltraTabPageControl22
		UltraTab21.Text = "Associates"
		UltraTab41.Key = "Notes"
		UltraTab41.TabPage = Me.UltraTabPageControl21
		UltraTab41.Text = "Notes"
		UltraTab51.Key = "Misc"
		UltraTab51.TabPage = Me.UltraTabPageControl23
		UltraTab51.Text = "Misc"
		Me.NameTabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab11, UltraTab21, UltraTab41, UltraTab51})
		Me.NameTabControl.TabSize = New System.Drawing.Size(26, 80)
		Me.NameTabControl.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
		Me.NameTabControl.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
		Me.UltraTabSharedControlsPage4.Location = New System.Drawing.Point(-10000, -10000)
		Me.UltraTabSharedControlsPage4.Name = "UltraTabSharedControlsPage4"
		Me.UltraTabSharedControlsPage4.Size = New System.Drawing.Size(578, 292)
		Me.UltraGroupBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox11.Controls.Add(Me.NameLabelNumberBox)
		Me.UltraGroupBox11.Controls.Add(Me.Label48)
		Me.UltraGroupBox11.Controls.Add(Me.MergeNameButton)
		Me.UltraGroupBox11.Controls.Add(Me.NameReportButton)
		Me.UltraGroupBox11.Controls.Add(Me.NamePrintScreenButton)
		Me.UltraGroupBox11.Controls.Add(Me.QuickLookupBox)
		Me.UltraGroupBox11.Controls.Add(Me.UltraLabel2)
		Me.UltraGroupBox11.Controls.Add(Me.NewNameButton)
		Me.UltraGroupBox11.Location = New System.Drawing.Point(688, 232)
		Me.UltraGroupBox11.Name = "UltraGroupBox11"
		Me.UltraGroupBox11.Size = New System.Drawing.Size(128, 208)
		Me.UltraGroupBox11.SupportThemes = False

    End Sub
End Class
