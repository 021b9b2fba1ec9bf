Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()>Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem46 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem47 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem48 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem49 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem52 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem53 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem54 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem55 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem56 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton36 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton37 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance172 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton34 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton35 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem57 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem58 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem59 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim Appearance176 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton38 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton29 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance178 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton30 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton31 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim DateButton32 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
		Me.SetLookupYesButton.Name = "SetLookupYesButton"
		Me.SetLookupYesButton.Size = New System.Drawing.Size(80, 24)
		Me.SetLookupYesButton.TabIndex = 69
		Me.SetLookupYesButton.Text = "Set Yes"
		Me.SetLookupNoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance150.FontData.BoldAsString = "True"
		Appearance150.FontData.SizeInPoints = 10.0!
		Appearance150.ForeColor = System.Drawing.Color.ForestGreen
		Me.SetLookupNoButton.Appearance = Appearance150
		Me.SetLookupNoButton.Location = New System.Drawing.Point(8, 24)
		Me.SetLookupNoButton.Name = "SetLookupNoButton"
		Me.SetLookupNoButton.Size = New System.Drawing.Size(80, 24)
		Me.SetLookupNoButton.TabIndex = 68
		Me.SetLookupNoButton.Text = "Set No"
		Me.UpgradeLink.BackColor = System.Drawing.SystemColors.Control
		Me.UpgradeLink.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
		Me.UpgradeLink.Location = New System.Drawing.Point(592, 232)
		Me.UpgradeLink.Name = "UpgradeLink"
		Me.UpgradeLink.Size = New System.Drawing.Size(136, 32)
		Me.UpgradeLink.TabIndex = 102
		Me.UpgradeLink.TabStop = True
		Me.UpgradeLink.Text = "MARS Upgrade Page"
		Me.UpgradeLabel.BackColor = System.Drawing.SystemColors.Control
		Me.UpgradeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpgradeLabel.ForeColor = System.Drawing.Color.Peru
		Me.UpgradeLabel.Location = New System.Drawing.Point(552, 88)
		Me.UpgradeLabel.Name = "UpgradeLabel"
		Me.UpgradeLabel.Size = New System.Drawing.Size(232, 128)
		Me.UpgradeLabel.TabIndex = 101
		Me.UpgradeLabel.Text = "UpgradeLabel"
		Me.UltraGroupBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox10.Controls.Add(Me.ActivityParticipationCombo)
		Me.UltraGroupBox10.Controls.Add(Me.ActivityCategoryCombo)
		Me.UltraGroupBox10.Controls.Add(Me.LogButton)
		Me.UltraGroupBox10.Controls.Add(Me.LogActivityDateCombo)
		Me.UltraGroupBox10.Location = New System.Drawing.Point(512, 446)
		Me.UltraGroupBox10.Name = "UltraGroupBox10"
		Me.UltraGroupBox10.Size = New System.Drawing.Size(296, 56)
		Me.UltraGroupBox10.SupportThemes = False
		Me.UltraGroupBox10.TabIndex = 100
		Me.UltraGroupBox10.Text = "Log Name lookup results as activity transactions"
		Appearance151.FontData.BoldAsString = "True"
		Appearance151.FontData.SizeInPoints = 10.0!
		Appearance151.ForeColor = System.Drawing.Color.ForestGreen
		Me.LogButton.Appearance = Appearance151
		Me.LogButton.Location = New System.Drawing.Point(248, 20)
		Me.LogButton.Name = "LogButton"
		Me.LogButton.Size = New System.Drawing.Size(40, 28)
		Me.LogButton.TabIndex = 56
		Me.LogButton.Text = "L&og"
		Me.UltraGroupBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox9.Controls.Add(Me.EmailAttachmentCheckbox)
		Me.UltraGroupBox9.Controls.Add(Me.LookupEmailButton)
		Me.UltraGroupBox9.Controls.Add(Me.LabelNumberBox)
		Me.UltraGroupBox9.Controls.Add(Me.Label47)
		Me.UltraGroupBox9.Controls.Add(Me.MergeButton)
		Me.UltraGroupBox9.Controls.Add(Me.ExportButton)
		Me.UltraGroupBox9.Controls.Add(Me.ExportFieldsOptionSet)
		Me.UltraGroupBox9.Location = New System.Drawing.Point(512, 360)
		Me.UltraGroupBox9.Name = "UltraGroupBox9"
		Me.UltraGroupBox9.Size = New System.Drawing.Size(296, 86)
		Me.UltraGroupBox9.SupportThemes = False
		Me.UltraGroupBox9.TabIndex = 99
		Me.EmailAttachmentCheckbox.BackColor = System.Drawing.Color.Transparent
		Me.EmailAttachmentCheckbox.Location = New System.Drawing.Point(208, 32)
		Me.EmailAttachmentCheckbox.Name = "EmailAttachmentCheckbox"
		Me.EmailAttachmentCheckbox.Size = New System.Drawing.Size(88, 20)
		Me.EmailAttachmentCheckbox.TabIndex = 96
		Me.EmailAttachmentCheckbox.Text = "Attachment"
		Me.LookupEmailButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance152.FontData.BoldAsString = "True"
		Appearance152.FontData.SizeInPoints = 10.0!
		Appearance152.ForeColor = System.Drawing.Color.DodgerBlue
		Me.LookupEmailButton.Appearance = Appearance152
		Me.LookupEmailButton.Location = New System.Drawing.Point(208, 8)
		Me.LookupEmailButton.Name = "LookupEmailButton"
		Me.LookupEmailButton.Size = New System.Drawing.Size(80, 24)
		Me.LookupEmailButton.TabIndex = 95
		Me.LookupEmailButton.Text = "&Email"
		Appearance153.FontData.SizeInPoints = 10.0!
		Me.LabelNumberBox.Appearance = Appearance153
		Me.LabelNumberBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelNumberBox.Location = New System.Drawing.Point(168, 32)
		Me.LabelNumberBox.Name = "LabelNumberBox"
		Me.LabelNumberBox.Size = New System.Drawing.Size(32, 24)
		Me.LabelNumberBox.TabIndex = 94
		Me.LabelNumberBox.Tag = ""
		Me.Label47.BackColor = System.Drawing.Color.Transparent
		Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label47.Location = New System.Drawing.Point(128, 40)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(48, 16)
		Me.Label47.TabIndex = 93
		Me.Label47.Text = "Label #"
		Me.MergeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance154.FontData.BoldAsString = "True"
		Appearance154.FontData.SizeInPoints = 10.0!
		Appearance154.ForeColor = System.Drawing.Color.DodgerBlue
		Me.MergeButton.Appearance = Appearance154
		Me.MergeButton.Location = New System.Drawing.Point(120, 8)
		Me.MergeButton.Name = "MergeButton"
		Me.MergeButton.Size = New System.Drawing.Size(80, 24)
		Me.MergeButton.TabIndex = 72
		Me.MergeButton.Text = "&Merge"
		Me.ExportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance155.FontData.BoldAsString = "True"
		Appearance155.FontData.SizeInPoints = 10.0!
		Appearance155.ForeColor = System.Drawing.Color.DodgerBlue
		Me.ExportButton.Appearance = Appearance155
		Me.ExportButton.Location = New System.Drawing.Point(16, 8)
		Me.ExportButton.Name = "ExportButton"
		Me.ExportButton.Size = New System.Drawing.Size(88, 24)
		Me.ExportButton.TabIndex = 70
		Me.ExportButton.Text = "E&xport"
		Me.ExportFieldsOptionSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance156.FontData.SizeInPoints = 9.0!
		Me.ExportFieldsOptionSet.Appearance = Appearance156
		Me.ExportFieldsOptionSet.BackColor = System.Drawing.Color.Transparent
		Me.ExportFieldsOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.ExportFieldsOptionSet.ItemAppearance = Appearance157
		ValueListItem46.DataValue = "A"
		ValueListItem46.DisplayText = "All Fields"
		ValueListItem47.DataValue = "M"
		ValueListItem47.DisplayText = "Mailing Address"
		ValueListItem48.DataValue = "E"
		ValueListItem48.DisplayText = "Email"
		Me.ExportFieldsOptionSet.Items.Add(ValueListItem46)
		Me.ExportFieldsOptionSet.Items.Add(ValueListItem47)
		Me.ExportFieldsOptionSet.Items.Add(ValueListItem48)
		Me.ExportFieldsOptionSet.ItemSpacingHorizontal = 5
		Me.ExportFieldsOptionSet.Location = New System.Drawing.Point(16, 32)
		Me.ExportFieldsOptionSet.Name = "ExportFieldsOptionSet"
		Me.ExportFieldsOptionSet.Size = New System.Drawing.Size(112, 48)
		Me.ExportFieldsOptionSet.TabIndex = 69
		Me.UltraGroupBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox8.Controls.Add(Me.PreviewButton)
		Me.UltraGroupBox8.Controls.Add(Me.ReportCombo)
		Me.UltraGroupBox8.Location = New System.Drawing.Point(512, 312)
		Me.UltraGroupBox8.Name = "UltraGroupBox8"
		Me.UltraGroupBox8.Size = New System.Drawing.Size(296, 48)
		Me.UltraGroupBox8.SupportThemes = False
		Me.UltraGroupBox8.TabIndex = 98
		Me.UltraGroupBox8.Text = "Reports"
		Me.PreviewButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance158.FontData.BoldAsString = "True"
		Appearance158.FontData.SizeInPoints = 10.0!
		Appearance158.ForeColor = System.Drawing.Color.DodgerBlue
		Me.PreviewButton.Appearance = Appearance158
		Me.PreviewButton.Location = New System.Drawing.Point(208, 16)
		Me.PreviewButton.Name = "PreviewButton"
		Me.PreviewButton.Size = New System.Drawing.Size(80, 24)
		Me.PreviewButton.TabIndex = 68
		Me.PreviewButton.Text = "Preview"
		Me.ReportCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Appearance159.FontData.SizeInPoints = 10.0!
		Me.ReportCombo.Appearance = Appearance159
		Me.ReportCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
		Me.ReportCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Appearance160.FontData.SizeInPoints = 10.0!
		Appearance160.ForeColor = System.Drawing.Color.Black
		Me.ReportCombo.ItemAppearance = Appearance160
		ValueListItem49.DataValue = "AddressList"
		ValueListItem49.DisplayText = "Address List"
		Me.ReportCombo.Items.Add(ValueListItem49)
		Me.ReportCombo.Location = New System.Drawing.Point(8, 16)
		Me.ReportCombo.Name = "ReportCombo"
		Me.ReportCombo.Size = New System.Drawing.Size(192, 24)
		Me.ReportCombo.TabIndex = 67
		Me.UltraGroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox7.Controls.Add(Me.AmountTo)
		Me.UltraGroupBox7.Controls.Add(Me.AmountFrom)
		Me.UltraGroupBox7.Controls.Add(Me.OtherActivityLookupCombo)
		Me.UltraGroupBox7.Controls.Add(Me.ActivityDateTo)
		Me.UltraGroupBox7.Controls.Add(Me.Label13)
		Me.UltraGroupBox7.Controls.Add(Me.Label14)
		Me.UltraGroupBox7.Controls.Add(Me.ActivityDateFrom)
		Me.UltraGroupBox7.Controls.Add(Me.OtherActivityLookupBox)
		Me.UltraGroupBox7.Controls.Add(Me.ActivityTypeCheckedListbox)
		Me.UltraGroupBox7.Controls.Add(Me.ParticipationCheckedListbox)
		Me.UltraGroupBox7.Controls.Add(Me.ActivityCheckedListbox)
		Me.UltraGroupBox7.Controls.Add(Me.Label25)
		Me.UltraGroupBox7.Controls.Add(Me.Label12)
		Me.UltraGroupBox7.Controls.Add(Me.Label11)
		Me.UltraGroupBox7.Controls.Add(Me.TransactionDateTo)
		Me.UltraGroupBox7.Controls.Add(Me.Label6)
		Me.UltraGroupBox7.Controls.Add(Me.Label5)
		Me.UltraGroupBox7.Controls.Add(Me.TransactionDateFrom)
		Me.UltraGroupBox7.Controls.Add(Me.Label3)
		Me.UltraGroupBox7.Controls.Add(Me.Label2)
		Me.UltraGroupBox7.Controls.Add(Me.UltraGroupBox22)
		Me.UltraGroupBox7.Location = New System.Drawing.Point(8, 272)
		Me.UltraGroupBox7.Name = "UltraGroupBox7"
		Me.UltraGroupBox7.Size = New System.Drawing.Size(496, 286)
		Me.UltraGroupBox7.SupportThemes = False
		Me.UltraGroupBox7.TabIndex = 97
		Me.UltraGroupBox7.Text = "Activity"
		Me.AmountTo.AlwaysInEditMode = True
		Appearance161.FontData.SizeInPoints = 10.0!
		Me.AmountTo.Appearance = Appearance161
		Me.AmountTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AmountTo.FormatString = "########.##"
		Me.AmountTo.Location = New System.Drawing.Point(376, 40)
		Me.AmountTo.MaskInput = "{double:-9.2}"
		Me.AmountTo.Name = "AmountTo"
		Me.AmountTo.Nullable = True
		Me.AmountTo.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
		Me.AmountTo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
		Me.AmountTo.Size = New System.Drawing.Size(103, 24)
		Me.AmountTo.TabIndex = 38
		Me.AmountTo.Tag = "sql where [Activity].[Amount] <= @Value@"
		Me.AmountFrom.AlwaysInEditMode = True
		Appearance162.FontData.SizeInPoints = 10.0!
		Me.AmountFrom.Appearance = Appearance162
		Me.AmountFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AmountFrom.FormatString = "########.##"
		Me.AmountFrom.Location = New System.Drawing.Point(248, 40)
		Me.AmountFrom.MaskInput = "{double:-9.2}"
		Me.AmountFrom.Name = "AmountFrom"
		Me.AmountFrom.Nullable = True
		Me.AmountFrom.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
		Me.AmountFrom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
		Me.AmountFrom.Size = New System.Drawing.Size(103, 24)
		Me.AmountFrom.TabIndex = 37
		Me.AmountFrom.Tag = "sql where [Activity].[Amount] >= @Value@"
		Appearance163.FontData.SizeInPoints = 10.0!
		Me.OtherActivityLookupCombo.Appearance = Appearance163
		Me.OtherActivityLookupCombo.DropDownListWidth = 150
		Me.OtherActivityLookupCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
		Me.OtherActivityLookupCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Appearance168.ForeColor = System.Drawing.Color.Black
		Me.OtherActivityLookupCombo.ItemAppearance = Appearance168
		ValueListItem52.DataValue = ""
		ValueListItem53.DataValue = "ActivityBatch"
		ValueListItem53.DisplayText = "Batch ID"
		ValueListItem54.DataValue = "ActivityInformation"
		ValueListItem54.DisplayText = "Activity Information"
		ValueListItem55.DataValue = "AccountNumber"
		ValueListItem55.DisplayText = "Account Number"
		ValueListItem56.DataValue = "Comments"
		ValueListItem56.DisplayText = "Comments"
		Me.OtherActivityLookupCombo.Items.Add(ValueListItem52)
		Me.OtherActivityLookupCombo.Items.Add(ValueListItem53)
		Me.OtherActivityLookupCombo.Items.Add(ValueListItem54)
		Me.OtherActivityLookupCombo.Items.Add(ValueListItem55)
		Me.OtherActivityLookupCombo.Items.Add(ValueListItem56)
		Me.OtherActivityLookupCombo.LimitToList = True
		Me.OtherActivityLookupCombo.Location = New System.Drawing.Point(184, 104)
		Me.OtherActivityLookupCombo.Name = "OtherActivityLookupCombo"
		Me.OtherActivityLookupCombo.Size = New System.Drawing.Size(145, 24)
		Me.OtherActivityLookupCombo.TabIndex = 46
		Appearance169.FontData.SizeInPoints = 10.0!
		Me.ActivityDateTo.Appearance = Appearance169
		Me.ActivityDateTo.BackColor = System.Drawing.SystemColors.Window
		Me.ActivityDateTo.CalendarLook = Me.UltraCalendarLook1
		Me.ActivityDateTo.DateButtons.Add(DateButton36)
		Me.ActivityDateTo.Location = New System.Drawing.Point(376, 65)
		Me.ActivityDateTo.Name = "ActivityDateTo"
		Me.ActivityDateTo.NonAutoSizeHeight = 24
		Me.ActivityDateTo.NullDateLabel = ""
		Me.ActivityDateTo.Size = New System.Drawing.Size(104, 21)
		Me.ActivityDateTo.TabIndex = 44
		Me.ActivityDateTo.Tag = "sql where [Category].[StartDate] <= #@Value@#"
		Me.ActivityDateTo.Value = resources.GetObject("ActivityDateTo.Value")
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(184, 65)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(60, 17)
		Me.Label13.TabIndex = 108
		Me.Label13.Text = "Event Date"
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(352, 64)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(26, 16)
		Me.Label14.TabIndex = 107
		Me.Label14.Text = "To"
		Appearance170.FontData.SizeInPoints = 10.0!
		Me.ActivityDateFrom.Appearance = Appearance170
		Me.ActivityDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.ActivityDateFrom.CalendarLook = Me.UltraCalendarLook1
		Me.ActivityDateFrom.DateButtons.Add(DateButton37)
		Me.ActivityDateFrom.Location = New System.Drawing.Point(248, 65)
		Me.ActivityDateFrom.Name = "ActivityDateFrom"
		Me.ActivityDateFrom.NonAutoSizeHeight = 24
		Me.ActivityDateFrom.NullDateLabel = ""
		Me.ActivityDateFrom.Size = New System.Drawing.Size(104, 21)
		Me.ActivityDateFrom.TabIndex = 42
		Me.ActivityDateFrom.Tag = "sql where [Category].[StartDate] >= #@Value@#"
		Me.ActivityDateFrom.Value = resources.GetObject("ActivityDateFrom.Value")
		Appearance171.FontData.SizeInPoints = 10.0!
		Me.OtherActivityLookupBox.Appearance = Appearance171
		Me.OtherActivityLookupBox.Location = New System.Drawing.Point(184, 128)
		Me.OtherActivityLookupBox.Name = "OtherActivityLookupBox"
		Me.OtherActivityLookupBox.Size = New System.Drawing.Size(200, 24)
		Me.OtherActivityLookupBox.TabIndex = 48
		Me.OtherActivityLookupBox.Tag = ""
		Me.ActivityTypeCheckedListbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ActivityTypeCheckedListbox.BackColor = System.Drawing.Color.AliceBlue
		Me.ActivityTypeCheckedListbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ActivityTypeCheckedListbox.CheckOnClick = True
		Me.ActivityTypeCheckedListbox.HorizontalScrollbar = True
		Me.ActivityTypeCheckedListbox.ListDataView = Nothing
		Me.ActivityTypeCheckedListbox.ListPrimaryKeyField = Nothing
		Me.ActivityTypeCheckedListbox.Location = New System.Drawing.Point(344, 176)
		Me.ActivityTypeCheckedListbox.Name = "ActivityTypeCheckedListbox"
		Me.ActivityTypeCheckedListbox.RecordForeignKeyField = Nothing
		Me.ActivityTypeCheckedListbox.Size = New System.Drawing.Size(136, 98)
		Me.ActivityTypeCheckedListbox.TabIndex = 104
		Me.ActivityTypeCheckedListbox.Tag = "sql where [Category].[CategoryType] = '@ANY Checked@'"
		Me.ParticipationCheckedListbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ParticipationCheckedListbox.BackColor = System.Drawing.Color.AliceBlue
		Me.ParticipationCheckedListbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ParticipationCheckedListbox.CheckOnClick = True
		Me.ParticipationCheckedListbox.HorizontalScrollbar = True
		Me.ParticipationCheckedListbox.ListDataView = Nothing
		Me.ParticipationCheckedListbox.ListPrimaryKeyField = Nothing
		Me.ParticipationCheckedListbox.Location = New System.Drawing.Point(184, 176)
		Me.ParticipationCheckedListbox.Name = "ParticipationCheckedListbox"
		Me.ParticipationCheckedListbox.RecordForeignKeyField = Nothing
		Me.ParticipationCheckedListbox.Size = New System.Drawing.Size(152, 98)
		Me.ParticipationCheckedListbox.TabIndex = 103
		Me.ParticipationCheckedListbox.Tag = "sql where [Activity].[Participation] = '@ANY Checked@'"
		Me.ActivityCheckedListbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ActivityCheckedListbox.BackColor = System.Drawing.Color.AliceBlue
		Me.ActivityCheckedListbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ActivityCheckedListbox.CheckOnClick = True
		Me.ActivityCheckedListbox.HorizontalScrollbar = True
		Me.ActivityCheckedListbox.ListDataView = Nothing
		Me.ActivityCheckedListbox.ListPrimaryKeyField = Nothing
		Me.ActivityCheckedListbox.Location = New System.Drawing.Point(8, 32)
		Me.ActivityCheckedListbox.Name = "ActivityCheckedListbox"
		Me.ActivityCheckedListbox.RecordForeignKeyField = Nothing
		Me.ActivityCheckedListbox.Size = New System.Drawing.Size(168, 242)
		Me.ActivityCheckedListbox.TabIndex = 102
		Me.ActivityCheckedListbox.Tag = "sql where [Activity].[ActivityCategory] = '@ANY Checked@'"
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.Location = New System.Drawing.Point(184, 88)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(52, 16)
		Me.Label25.TabIndex = 101
		Me.Label25.Text = "Other"
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(352, 40)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(20, 16)
		Me.Label12.TabIndex = 100
		Me.Label12.Text = "To"
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(184, 40)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(52, 16)
		Me.Label11.TabIndex = 98
		Me.Label11.Text = "Amount"
		Appearance172.FontData.SizeInPoints = 10.0!
		Me.TransactionDateTo.Appearance = Appearance172
		Me.TransactionDateTo.BackColor = System.Drawing.SystemColors.Window
		Me.TransactionDateTo.CalendarLook = Me.UltraCalendarLook1
		Me.TransactionDateTo.DateButtons.Add(DateButton34)
		Me.TransactionDateTo.Location = New System.Drawing.Point(376, 15)
		Me.TransactionDateTo.Name = "TransactionDateTo"
		Me.TransactionDateTo.NonAutoSizeHeight = 24
		Me.TransactionDateTo.NullDateLabel = ""
		Me.TransactionDateTo.Size = New System.Drawing.Size(104, 21)
		Me.TransactionDateTo.TabIndex = 36
		Me.TransactionDateTo.Tag = "sql where [Activity].[ActivityDate] <= #@Value@#"
		Me.TransactionDateTo.Value = resources.GetObject("TransactionDateTo.Value")
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(184, 16)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(56, 16)
		Me.Label6.TabIndex = 95
		Me.Label6.Text = "Activity Dt"
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(352, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(24, 16)
		Me.Label5.TabIndex = 94
		Me.Label5.Text = "To"
		Appearance173.FontData.SizeInPoints = 10.0!
		Me.TransactionDateFrom.Appearance = Appearance173
		Me.TransactionDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.TransactionDateFrom.CalendarLook = Me.UltraCalendarLook1
		Me.TransactionDateFrom.DateButtons.Add(DateButton35)
		Me.TransactionDateFrom.Location = New System.Drawing.Point(248, 15)
		Me.TransactionDateFrom.Name = "TransactionDateFrom"
		Me.TransactionDateFrom.NonAutoSizeHeight = 24
		Me.TransactionDateFrom.NullDateLabel = ""
		Me.TransactionDateFrom.Size = New System.Drawing.Size(104, 21)
		Me.TransactionDateFrom.TabIndex = 34
		Me.TransactionDateFrom.Tag = "sql where [Activity].[ActivityDate] >= #@Value@#"
		Me.TransactionDateFrom.Value = resources.GetObject("TransactionDateFrom.Value")
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(184, 160)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(80, 16)
		Me.Label3.TabIndex = 92
		Me.Label3.Text = "Participation"
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(344, 160)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(120, 16)
		Me.Label2.TabIndex = 91
		Me.Label2.Text = "Activity Type"
		Me.UltraGroupBox22.Controls.Add(Me.LookupFlagOptionSet)
		Me.UltraGroupBox22.Location = New System.Drawing.Point(392, 88)
		Me.UltraGroupBox22.Name = "UltraGroupBox22"
		Me.UltraGroupBox22.Size = New System.Drawing.Size(88, 72)
		Me.UltraGroupBox22.SupportThemes = False
		Me.UltraGroupBox22.TabIndex = 107
		Me.UltraGroupBox22.Text = "Lookup Flag"
		Appearance174.FontData.SizeInPoints = 9.0!
		Me.LookupFlagOptionSet.Appearance = Appearance174
		Me.LookupFlagOptionSet.BackColor = System.Drawing.Color.Transparent
		Me.LookupFlagOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.LookupFlagOptionSet.ItemAppearance = Appearance175
		ValueListItem57.DataValue = "Y"
		ValueListItem57.DisplayText = "Yes"
		ValueListItem58.DataValue = "N"
		ValueListItem58.DisplayText = "No"
		ValueListItem59.DataValue = "All"
		ValueListItem59.DisplayText = "All"
		Me.LookupFlagOptionSet.Items.Add(ValueListItem57)
		Me.LookupFlagOptionSet.Items.Add(ValueListItem58)
		Me.LookupFlagOptionSet.Items.Add(ValueListItem59)
		Me.LookupFlagOptionSet.Location = New System.Drawing.Point(8, 16)
		Me.LookupFlagOptionSet.Name = "LookupFlagOptionSet"
		Me.LookupFlagOptionSet.Size = New System.Drawing.Size(56, 48)
		Me.LookupFlagOptionSet.TabIndex = 94
		Me.UltraGroupBox6.Controls.Add(Me.MembershipCategoryListbox)
		Me.UltraGroupBox6.Controls.Add(Me.ExpirationDateTo)
		Me.UltraGroupBox6.Controls.Add(Me.Label9)
		Me.UltraGroupBox6.Controls.Add(Me.Label10)
		Me.UltraGroupBox6.Controls.Add(Me.ExpirationDateFrom)
		Me.UltraGroupBox6.Controls.Add(Me.JoinDateTo)
		Me.UltraGroupBox6.Controls.Add(Me.Label7)
		Me.UltraGroupBox6.Controls.Add(Me.Label8)
		Me.UltraGroupBox6.Controls.Add(Me.JoinDateFrom)
		Me.UltraGroupBox6.Controls.Add(Me.MembershipDateTo)
		Me.UltraGroupBox6.Controls.Add(Me.Label1)
		Me.UltraGroupBox6.Controls.Add(Me.Label4)
		Me.UltraGroupBox6.Controls.Add(Me.MembershipDateFrom)
		Me.UltraGroupBox6.Location = New System.Drawing.Point(8, 184)
		Me.UltraGroupBox6.Name = "UltraGroupBox6"
		Me.UltraGroupBox6.Size = New System.Drawing.Size(408, 88)
		Me.UltraGroupBox6.SupportThemes = False
		Me.UltraGroupBox6.TabIndex = 96
		Me.UltraGroupBox6.Text = "Membership"
		Me.MembershipCategoryListbox.BackColor = System.Drawing.Color.AliceBlue
		Me.MembershipCategoryListbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MembershipCategoryListbox.CheckOnClick = True
		Me.MembershipCategoryListbox.HorizontalScrollbar = True
		Me.MembershipCategoryListbox.ListDataView = Nothing
		Me.MembershipCategoryListbox.ListPrimaryKeyField = Nothing
		Me.MembershipCategoryListbox.Location = New System.Drawing.Point(8, 16)
		Me.MembershipCategoryListbox.Name = "MembershipCategoryListbox"
		Me.MembershipCategoryListbox.RecordForeignKeyField = Nothing
		Me.MembershipCategoryListbox.Size = New System.Drawing.Size(136, 66)
		Me.MembershipCategoryListbox.TabIndex = 91
		Me.MembershipCategoryListbox.Tag = "sql where [Name].[MembershipCategory] = '@ANY Checked@'"
		Appearance176.FontData.SizeInPoints = 10.0!
		Appearance176.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
		Me.ExpirationDateTo.Appearance = Appearance176
		Me.ExpirationDateTo.BackColor = System.Drawing.SystemColors.Window
		Me.ExpirationDateTo.CalendarLook = Me.UltraCalendarLook1
		Me.ExpirationDateTo.DateButtons.Add(DateButton38)
		Me.ExpirationDateTo.Location = New System.Drawing.Point(303, 62)
		Me.ExpirationDateTo.Name = "ExpirationDateTo"
		Me.ExpirationDateTo.NonAutoSizeHeight = 24
		Me.ExpirationDateTo.NullDateLabel = ""
		Me.ExpirationDateTo.Size = New System.Drawing.Size(98, 21)
		Me.ExpirationDateTo.TabIndex = 32
		Me.ExpirationDateTo.Tag = "sql where [Name].[ExpirationDate] <= #@Value@#"
		Me.ExpirationDateTo.Value = resources.GetObject("ExpirationDateTo.Value")
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(144, 64)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(38, 16)
		Me.Label9.TabIndex = 89
		Me.Label9.Text = "Exp Dt"
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(281, 64)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(26, 16)
		Me.Label10.TabIndex = 88
		Me.Label10.Text = "To"
		Appearance177.FontData.SizeInPoints = 10.0!
		Appearance177.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
		Me.ExpirationDateFrom.Appearance = Appearance177
		Me.ExpirationDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.ExpirationDateFrom.CalendarLook = Me.UltraCalendarLook1
		Me.ExpirationDateFrom.DateButtons.Add(DateButton29)
		Me.ExpirationDateFrom.Location = New System.Drawing.Point(183, 62)
		Me.ExpirationDateFrom.Name = "ExpirationDateFrom"
		Me.ExpirationDateFrom.NonAutoSizeHeight = 24
		Me.ExpirationDateFrom.NullDateLabel = ""
		Me.ExpirationDateFrom.Size = New System.Drawing.Size(98, 21)
		Me.ExpirationDateFrom.TabIndex = 30
		Me.ExpirationDateFrom.Tag = "sql where [Name].[ExpirationDate] >= #@Value@#"
		Me.ExpirationDateFrom.Value = resources.GetObject("ExpirationDateFrom.Value")
		Appearance178.FontData.SizeInPoints = 10.0!
		Appearance178.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
		Me.JoinDateTo.Appearance = Appearance178
		Me.JoinDateTo.BackColor = System.Drawing.SystemColors.Window
		Me.JoinDateTo.CalendarLook = Me.UltraCalendarLook1
		Me.JoinDateTo.DateButtons.Add(DateButton30)
		Me.JoinDateTo.Location = New System.Drawing.Point(303, 14)
		Me.JoinDateTo.Name = "JoinDateTo"
		Me.JoinDateTo.NonAutoSizeHeight = 24
		Me.JoinDateTo.NullDateLabel = ""
		Me.JoinDateTo.Size = New System.Drawing.Size(98, 21)
		Me.JoinDateTo.TabIndex = 24
		Me.JoinDateTo.Tag = "sql where [Name].[JoinDate] <= #@Value@#"
		Me.JoinDateTo.Value = resources.GetObject("JoinDateTo.Value")
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(144, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(39, 16)
		Me.Label7.TabIndex = 85
		Me.Label7.Text = "Join Dt"
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(281, 16)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(24, 16)
		Me.Label8.TabIndex = 84
		Me.Label8.Text = "To"
		Appearance179.FontData.SizeInPoints = 10.0!
		Appearance179.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
		Me.JoinDateFrom.Appearance = Appearance179
		Me.JoinDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.JoinDateFrom.CalendarLook = Me.UltraCalendarLook1
		Me.JoinDateFrom.DateButtons.Add(DateButton31)
		Me.JoinDateFrom.Location = New System.Drawing.Point(183, 14)
		Me.JoinDateFrom.Name = "JoinDateFrom"
		Me.JoinDateFrom.NonAutoSizeHeight = 24
		Me.JoinDateFrom.NullDateLabel = ""
		Me.JoinDateFrom.Size = New System.Drawing.Size(98, 21)
		Me.JoinDateFrom.TabIndex = 22
		Me.JoinDateFrom.Tag = "sql where [Name].[JoinDate] >= #@Value@#"
		Me.JoinDateFrom.Value = resources.GetObject("JoinDateFrom.Value")
		Appearance180.FontData.SizeInPoints = 10.0!
		Appearance180.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
		Me.MembershipDateTo.Appearance = Appearance180
		Me.MembershipDateTo.BackColor = System.Drawing.SystemColors.Window
		Me.MembershipDateTo.CalendarLook = Me.UltraCalendarLook1
		Me.MembershipDateTo.DateButtons.Add(DateButton32)
		Me.MembershipDateTo.Location = New System.Drawing.Point(303, 38)
		Me.MembershipDateTo.Name = "MembershipDateTo"
		Me.MembershipDateTo.NonAutoSizeHeight = 24
		Me.MembershipDateTo.NullDateLabel = ""
		Me.MembershipDateTo.Size = New System.Drawing.Size(98, 21)
		Me.MembershipDateTo.TabIndex = 28
		Me.MembershipDateTo.Tag = "sql where [Name].[MembershipDate] <= #@Value@#"
	End Sub

#End Region

End Class
