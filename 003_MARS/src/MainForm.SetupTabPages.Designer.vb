Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CategoryType")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Accounts", -1)
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AccountNumber", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("CategoryTable", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Category")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CategoryType")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MaximumCapacity")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("StartDate")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AccountNumber")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Comments")
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Participation", -1)
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Participation")
        Dim UltraGridColumn42 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn43 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ProcessFlag")
        Dim UltraGridColumn44 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim UltraGridBand5 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Relationships", -1)
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Relationship")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridBand6 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Users", -1)
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("HashPassword")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Permissions")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserOptions")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Password", 0)
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ConfirmPassword", 1)
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LookupNames", 2)
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LookupAll", 3)
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NameView", 4)
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NameEdit", 5)
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActivityView", 6)
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActivityEdit", 7)
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Admin", 8)
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'LogMeOnCheckbox
        '
        Me.LogMeOnCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.LogMeOnCheckbox.Location = New System.Drawing.Point(24, 371)
        Me.LogMeOnCheckbox.Name = "LogMeOnCheckbox"
        Me.LogMeOnCheckbox.Size = New System.Drawing.Size(232, 20)
        Me.LogMeOnCheckbox.TabIndex = 93
        Me.LogMeOnCheckbox.Text = "Auto-Logon - Log me on automatically"
        '
        'NamePrinterButton
        '
        Me.NamePrinterButton.Location = New System.Drawing.Point(24, 416)
        Me.NamePrinterButton.Name = "NamePrinterButton"
        Me.NamePrinterButton.Size = New System.Drawing.Size(120, 24)
        Me.NamePrinterButton.TabIndex = 92
        Me.NamePrinterButton.Text = "Select Printer"
        '
        'UltraTabPageControl24
        '
        Me.UltraTabPageControl24.Controls.Add(Me.PrintActivityTypesButton)
        Me.UltraTabPageControl24.Controls.Add(Me.ActivityTypeCombo)
        Me.UltraTabPageControl24.Controls.Add(Me.SetupActivityTypeOnlyGrid)
        Me.UltraTabPageControl24.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl24.Name = "UltraTabPageControl24"
        Me.UltraTabPageControl24.Size = New System.Drawing.Size(704, 532)
        '
        'PrintActivityTypesButton
        '
        Me.PrintActivityTypesButton.Location = New System.Drawing.Point(256, 8)
        Me.PrintActivityTypesButton.Name = "PrintActivityTypesButton"
        Me.PrintActivityTypesButton.Size = New System.Drawing.Size(168, 24)
        Me.PrintActivityTypesButton.TabIndex = 5
        Me.PrintActivityTypesButton.Text = "Print Activity Types List"
        '
        'SetupActivityTypeOnlyGrid
        '
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand1.AddButtonCaption = "New Activity Type"
        UltraGridColumn9.Header.Caption = "Activity Type"
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn10.Header.VisiblePosition = 1
        UltraGridColumn10.Width = 262
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10})
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.SetupActivityTypeOnlyGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.SetupActivityTypeOnlyGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupActivityTypeOnlyGrid.Location = New System.Drawing.Point(16, 32)
        Me.SetupActivityTypeOnlyGrid.Name = "SetupActivityTypeOnlyGrid"
        Me.SetupActivityTypeOnlyGrid.Size = New System.Drawing.Size(408, 488)
        Me.SetupActivityTypeOnlyGrid.TabIndex = 0
        Me.SetupActivityTypeOnlyGrid.Text = "Activity Types"
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.PrintAccountNumbersButton)
        Me.UltraTabPageControl8.Controls.Add(Me.AccountCombo)
        Me.UltraTabPageControl8.Controls.Add(Me.AccountGrid)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(704, 532)
        '
        'PrintAccountNumbersButton
        '
        Me.PrintAccountNumbersButton.Location = New System.Drawing.Point(256, 8)
        Me.PrintAccountNumbersButton.Name = "PrintAccountNumbersButton"
        Me.PrintAccountNumbersButton.Size = New System.Drawing.Size(168, 24)
        Me.PrintAccountNumbersButton.TabIndex = 6
        Me.PrintAccountNumbersButton.Text = "Print Account Numbers List"
        '
        'AccountGrid
        '
        Me.AccountGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.AccountGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.AccountGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand2.AddButtonCaption = "New Account"
        UltraGridColumn11.Header.Caption = "Account Number"
        UltraGridColumn11.Header.VisiblePosition = 0
        UltraGridColumn11.MaxLength = 10
        UltraGridColumn12.Header.VisiblePosition = 1
        UltraGridColumn12.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(258, 0)
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn11, UltraGridColumn12})
        UltraGridBand2.UseRowLayout = True
        Me.AccountGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.AccountGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.AccountGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.AccountGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.AccountGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.AccountGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountGrid.Location = New System.Drawing.Point(16, 32)
        Me.AccountGrid.Name = "AccountGrid"
        Me.AccountGrid.Size = New System.Drawing.Size(408, 480)
        Me.AccountGrid.TabIndex = 1
        Me.AccountGrid.Text = "Account Numbers"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.PrintActivityCodesButton)
        Me.UltraTabPageControl5.Controls.Add(Me.SetupActivityOnlyGrid)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(704, 532)
        '
        'PrintActivityCodesButton
        '
        Me.PrintActivityCodesButton.Location = New System.Drawing.Point(520, 8)
        Me.PrintActivityCodesButton.Name = "PrintActivityCodesButton"
        Me.PrintActivityCodesButton.Size = New System.Drawing.Size(168, 24)
        Me.PrintActivityCodesButton.TabIndex = 5
        Me.PrintActivityCodesButton.Text = "Print Activity Codes List"
        '
        'SetupActivityOnlyGrid
        '
        Me.SetupActivityOnlyGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.SetupActivityOnlyGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.SetupActivityOnlyGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand3.AddButtonCaption = "New Activity Code"
        UltraGridColumn1.Header.Caption = "Activity Code"
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 64
        UltraGridColumn2.EditorControl = Me.ActivityTypeCombo
        UltraGridColumn2.Header.Caption = "Activity Type"
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownValidate
        UltraGridColumn2.Width = 94
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 185
        UltraGridColumn4.DefaultCellValue = "0"
        UltraGridColumn4.Header.Caption = "Max Cap"
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 57
        UltraGridColumn5.EditorControl = Me.ActivityDateCombo
        UltraGridColumn5.Header.Caption = "Event Date"
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DateWithSpin
        UltraGridColumn5.Width = 83
        UltraGridColumn6.EditorControl = Me.AccountCombo
        UltraGridColumn6.Header.Caption = "Account No"
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn6.Width = 98
        UltraGridColumn7.DefaultCellValue = "A"
        UltraGridColumn7.EditorControl = Me.StatusCombo
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 54
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Width = 172
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.SetupActivityOnlyGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.SetupActivityOnlyGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.SetupActivityOnlyGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.SetupActivityOnlyGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.SetupActivityOnlyGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.SetupActivityOnlyGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupActivityOnlyGrid.Location = New System.Drawing.Point(16, 32)
        Me.SetupActivityOnlyGrid.Name = "SetupActivityOnlyGrid"
        Me.SetupActivityOnlyGrid.Size = New System.Drawing.Size(672, 488)
        Me.SetupActivityOnlyGrid.TabIndex = 1
        Me.SetupActivityOnlyGrid.Text = "Activity Codes"
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.PrintParticipationButton)
        Me.UltraTabPageControl7.Controls.Add(Me.MembershipProcessCombo)
        Me.UltraTabPageControl7.Controls.Add(Me.StatusCombo)
        Me.UltraTabPageControl7.Controls.Add(Me.ParticipationGrid)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(704, 532)
        '
        'PrintParticipationButton
        '
        Me.PrintParticipationButton.Location = New System.Drawing.Point(328, 8)
        Me.PrintParticipationButton.Name = "PrintParticipationButton"
        Me.PrintParticipationButton.Size = New System.Drawing.Size(176, 24)
        Me.PrintParticipationButton.TabIndex = 7
        Me.PrintParticipationButton.Text = "Print Participation Codes List"
        '
        'ParticipationGrid
        '
        Me.ParticipationGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.ParticipationGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.ParticipationGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand4.AddButtonCaption = "New Participation Code"
        UltraGridColumn41.Header.VisiblePosition = 0
        UltraGridColumn41.Width = 77
        UltraGridColumn42.Header.VisiblePosition = 1
        UltraGridColumn42.Width = 145
        UltraGridColumn43.EditorControl = Me.MembershipProcessCombo
        UltraGridColumn43.Header.Caption = "Membership Processing"
        UltraGridColumn43.Header.VisiblePosition = 2
        UltraGridColumn43.InvalidValueBehavior = Infragistics.Win.UltraWinGrid.InvalidValueBehavior.RetainValueAndFocus
        UltraGridColumn43.Width = 131
        UltraGridColumn44.DefaultCellValue = "A"
        UltraGridColumn44.EditorControl = Me.StatusCombo
        UltraGridColumn44.Header.VisiblePosition = 3
        UltraGridColumn44.Width = 67
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn41, UltraGridColumn42, UltraGridColumn43, UltraGridColumn44})
        Me.ParticipationGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.ParticipationGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ParticipationGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ParticipationGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ParticipationGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParticipationGrid.Location = New System.Drawing.Point(16, 32)
        Me.ParticipationGrid.Name = "ParticipationGrid"
        Me.ParticipationGrid.Size = New System.Drawing.Size(488, 480)
        Me.ParticipationGrid.TabIndex = 0
        Me.ParticipationGrid.Text = "Participation Codes"
        '
        'UltraTabPageControl26
        '
        Me.UltraTabPageControl26.Controls.Add(Me.RelationshipSelectCombo)
        Me.UltraTabPageControl26.Controls.Add(Me.PrintRelationshipsButton)
        Me.UltraTabPageControl26.Controls.Add(Me.RelationshipGrid)
        Me.UltraTabPageControl26.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl26.Name = "UltraTabPageControl26"
        Me.UltraTabPageControl26.Size = New System.Drawing.Size(704, 532)
        '
        'PrintRelationshipsButton
        '
        Me.PrintRelationshipsButton.Location = New System.Drawing.Point(192, 8)
        Me.PrintRelationshipsButton.Name = "PrintRelationshipsButton"
        Me.PrintRelationshipsButton.Size = New System.Drawing.Size(168, 24)
        Me.PrintRelationshipsButton.TabIndex = 8
        Me.PrintRelationshipsButton.Text = "Print Relationships List"
        '
        'RelationshipGrid
        '
        Me.RelationshipGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.RelationshipGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.RelationshipGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand5.AddButtonCaption = "New Relationship"
        UltraGridColumn17.Header.VisiblePosition = 0
        UltraGridColumn18.Header.VisiblePosition = 1
        UltraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(167, 0)
        UltraGridBand5.Columns.AddRange(New Object() {UltraGridColumn17, UltraGridColumn18})
        UltraGridBand5.UseRowLayout = True
        Me.RelationshipGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
        Me.RelationshipGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.RelationshipGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.RelationshipGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.RelationshipGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.RelationshipGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelationshipGrid.Location = New System.Drawing.Point(16, 32)
        Me.RelationshipGrid.Name = "RelationshipGrid"
        Me.RelationshipGrid.Size = New System.Drawing.Size(344, 480)
        Me.RelationshipGrid.TabIndex = 2
        Me.RelationshipGrid.Text = "Relationships"
        '
        'UltraTabPageControl13
        '
        Me.UltraTabPageControl13.Controls.Add(Me.PrintUsersButton)
        Me.UltraTabPageControl13.Controls.Add(Me.PasswordTextbox)
        Me.UltraTabPageControl13.Controls.Add(Me.UserGrid)
        Me.UltraTabPageControl13.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        Me.UltraTabPageControl13.Size = New System.Drawing.Size(704, 532)
        '
        'PrintUsersButton
        '
        Me.PrintUsersButton.Location = New System.Drawing.Point(480, 8)
        Me.PrintUsersButton.Name = "PrintUsersButton"
        Me.PrintUsersButton.Size = New System.Drawing.Size(168, 24)
        Me.PrintUsersButton.TabIndex = 9
        Me.PrintUsersButton.Text = "Print Users List"
        '
        'UserGrid
        '
        Me.UserGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.UserGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.UserGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand6.AddButtonCaption = "New User"
        UltraGridBand6.ColHeaderLines = 2
        UltraGridColumn13.Header.Caption = "User ID"
        UltraGridColumn13.Header.VisiblePosition = 0
        UltraGridColumn13.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(92, 0)
        UltraGridColumn13.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn13.Width = 74
        UltraGridColumn14.Header.VisiblePosition = 1
        UltraGridColumn14.Hidden = True
        UltraGridColumn21.DefaultCellValue = "0"
        UltraGridColumn21.Header.VisiblePosition = 2
        UltraGridColumn21.Hidden = True
        UltraGridColumn22.DefaultCellValue = "0"
        UltraGridColumn22.Header.VisiblePosition = 3
        UltraGridColumn22.Hidden = True
        UltraGridColumn23.EditorControl = Me.PasswordTextbox
        UltraGridColumn23.Header.VisiblePosition = 4
        UltraGridColumn23.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(76, 0)
        UltraGridColumn23.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn23.Width = 70
        UltraGridColumn24.EditorControl = Me.PasswordTextbox
        UltraGridColumn24.Header.Caption = "Confirm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Password"
        UltraGridColumn24.Header.VisiblePosition = 5
        UltraGridColumn24.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(70, 0)
        UltraGridColumn24.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn24.Width = 91
        UltraGridColumn25.Header.Caption = "Lookup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Names"
        UltraGridColumn25.Header.VisiblePosition = 6
        UltraGridColumn25.RowLayoutColumnInfo.AllowLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Both
        UltraGridColumn25.RowLayoutColumnInfo.LabelSpan = 2
        UltraGridColumn25.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(49, 0)
        UltraGridColumn25.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn25.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn25.Width = 68
        UltraGridColumn26.Header.Caption = "Lookup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All"
        UltraGridColumn26.Header.VisiblePosition = 7
        UltraGridColumn26.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(55, 0)
        UltraGridColumn26.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn26.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn27.Header.Caption = "Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "View"
        UltraGridColumn27.Header.VisiblePosition = 8
        UltraGridColumn27.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(59, 0)
        UltraGridColumn27.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn27.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn28.Header.Caption = "Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Edit"
        UltraGridColumn28.Header.VisiblePosition = 9
        UltraGridColumn28.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(59, 0)
        UltraGridColumn28.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn28.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn29.Header.Caption = "Activity" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "View"
        UltraGridColumn29.Header.VisiblePosition = 10
        UltraGridColumn29.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(55, 0)
        UltraGridColumn29.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn29.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn30.Header.Caption = "Activity" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Edit"
        UltraGridColumn30.Header.VisiblePosition = 11
        UltraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(52, 0)
        UltraGridColumn30.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn30.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn31.Header.VisiblePosition = 12
        UltraGridColumn31.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(49, 0)
        UltraGridColumn31.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(0, 37)
        UltraGridColumn31.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridBand6.Columns.AddRange(New Object() {UltraGridColumn13, UltraGridColumn14, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31})
        UltraGridBand6.UseRowLayout = True
        Me.UserGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand6)
        Me.UserGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserGrid.Location = New System.Drawing.Point(16, 32)
        Me.UserGrid.Name = "UserGrid"
        Me.UserGrid.Size = New System.Drawing.Size(664, 480)
        Me.UserGrid.TabIndex = 0
        Me.UserGrid.Text = "Users"
        '
        'UltraTabPageControl28
        '
        Me.UltraTabPageControl28.Controls.Add(Me.UltraGroupBox18)
        Me.UltraTabPageControl28.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl28.Name = "UltraTabPageControl28"
        Me.UltraTabPageControl28.Size = New System.Drawing.Size(704, 532)
        '
        'UltraGroupBox18
        '
        Me.UltraGroupBox18.Controls.Add(Me.ExpireMembersButton)
        Me.UltraGroupBox18.Controls.Add(Me.Label45)
        Me.UltraGroupBox18.Controls.Add(Me.ExpireMembersDayDelayBox)
        Me.UltraGroupBox18.Controls.Add(Me.Label46)
        Me.UltraGroupBox18.Controls.Add(Me.MembershipStatusCheckbox)
        Me.UltraGroupBox18.Controls.Add(Me.UpdateMembershipCheckbox)
        Me.UltraGroupBox18.Controls.Add(Me.Label35)
        Me.UltraGroupBox18.Controls.Add(Me.RenewalStartsOnDayOptionSet)
        Me.UltraGroupBox18.Controls.Add(Me.Label34)
        Me.UltraGroupBox18.Controls.Add(Me.MembershipEndsOnDayBox)
        Me.UltraGroupBox18.Controls.Add(Me.MembershipEndsTypeOptionSet)
        Me.UltraGroupBox18.Controls.Add(Me.Label33)
        Me.UltraGroupBox18.Controls.Add(Me.MembershipStartsTypeOptionSet)
        Me.UltraGroupBox18.Controls.Add(Me.MembershipPeriodNumberBox)
        Me.UltraGroupBox18.Controls.Add(Me.Label29)
        Me.UltraGroupBox18.Controls.Add(Me.Label30)
        Me.UltraGroupBox18.Controls.Add(Me.Label31)
        Me.UltraGroupBox18.Controls.Add(Me.MembershipStartsOnDayBox)
        Me.UltraGroupBox18.Controls.Add(Me.Label32)
        Me.UltraGroupBox18.Location = New System.Drawing.Point(16, 16)
        Me.UltraGroupBox18.Name = "UltraGroupBox18"
        Me.UltraGroupBox18.Size = New System.Drawing.Size(672, 216)
        Me.UltraGroupBox18.SupportThemes = False
        Me.UltraGroupBox18.TabIndex = 24
        Me.UltraGroupBox18.Text = "Membership Options"
        '
        'ExpireMembersButton
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 10.0!
        Appearance1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ExpireMembersButton.Appearance = Appearance1
        Me.ExpireMembersButton.Location = New System.Drawing.Point(376, 24)
        Me.ExpireMembersButton.Name = "ExpireMembersButton"
        Me.ExpireMembersButton.Size = New System.Drawing.Size(128, 24)
        Me.ExpireMembersButton.TabIndex = 140
        Me.ExpireMembersButton.Text = "&Expire Members"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(244, 31)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(127, 16)
        Me.Label45.TabIndex = 106
        Me.Label45.Text = "days after expiration date"
        '
        'ExpireMembersDayDelayBox
        '
        Appearance2.FontData.SizeInPoints = 10.0!
        Me.ExpireMembersDayDelayBox.Appearance = Appearance2
        Me.ExpireMembersDayDelayBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpireMembersDayDelayBox.Location = New System.Drawing.Point(184, 24)
        Me.ExpireMembersDayDelayBox.Name = "ExpireMembersDayDelayBox"
        Me.ExpireMembersDayDelayBox.Size = New System.Drawing.Size(54, 24)
        Me.ExpireMembersDayDelayBox.TabIndex = 105
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(8, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(184, 16)
        Me.Label46.TabIndex = 104
        Me.Label46.Text = "Expire memberships no eariler than"
        '
        'MembershipStatusCheckbox
        '
        Appearance3.FontData.SizeInPoints = 8.25!
        Me.MembershipStatusCheckbox.Appearance = Appearance3
        Me.MembershipStatusCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.MembershipStatusCheckbox.Checked = True
        Me.MembershipStatusCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MembershipStatusCheckbox.Location = New System.Drawing.Point(8, 56)
        Me.MembershipStatusCheckbox.Name = "MembershipStatusCheckbox"
        Me.MembershipStatusCheckbox.Size = New System.Drawing.Size(320, 20)
        Me.MembershipStatusCheckbox.TabIndex = 103
        Me.MembershipStatusCheckbox.Text = "Display membership status warnings on new activity"
        '
        'UpdateMembershipCheckbox
        '
        Appearance4.FontData.SizeInPoints = 8.25!
        Me.UpdateMembershipCheckbox.Appearance = Appearance4
        Me.UpdateMembershipCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.UpdateMembershipCheckbox.Checked = True
        Me.UpdateMembershipCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UpdateMembershipCheckbox.Location = New System.Drawing.Point(8, 80)
        Me.UpdateMembershipCheckbox.Name = "UpdateMembershipCheckbox"
        Me.UpdateMembershipCheckbox.Size = New System.Drawing.Size(480, 16)
        Me.UpdateMembershipCheckbox.TabIndex = 102
        Me.UpdateMembershipCheckbox.Text = "Update membership info on new activity with these rules (typical rules are in bol" & _
        "d):"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(176, 128)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(48, 16)
        Me.Label35.TabIndex = 101
        Me.Label35.Text = "Months"
        '
        'RenewalStartsOnDayOptionSet
        '
        Appearance5.FontData.SizeInPoints = 9.0!
        Me.RenewalStartsOnDayOptionSet.Appearance = Appearance5
        Me.RenewalStartsOnDayOptionSet.BackColor = System.Drawing.Color.Transparent
        Me.RenewalStartsOnDayOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RenewalStartsOnDayOptionSet.ItemAppearance = Appearance6
        ValueListItem1.DataValue = CType(1, Short)
        ValueListItem1.DisplayText = "Activity Date"
        Appearance7.FontData.BoldAsString = "True"
        ValueListItem2.Appearance = Appearance7
        ValueListItem2.DataValue = CType(2, Short)
        ValueListItem2.DisplayText = "Day After Expiration Date"
        Me.RenewalStartsOnDayOptionSet.Items.Add(ValueListItem1)
        Me.RenewalStartsOnDayOptionSet.Items.Add(ValueListItem2)
        Me.RenewalStartsOnDayOptionSet.Location = New System.Drawing.Point(152, 176)
        Me.RenewalStartsOnDayOptionSet.Name = "RenewalStartsOnDayOptionSet"
        Me.RenewalStartsOnDayOptionSet.Size = New System.Drawing.Size(256, 16)
        Me.RenewalStartsOnDayOptionSet.TabIndex = 100
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(504, 152)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(152, 16)
        Me.Label34.TabIndex = 99
        Me.Label34.Text = "1 - 28, or 31 for end of month"
        '
        'MembershipEndsOnDayBox
        '
        Appearance8.FontData.SizeInPoints = 10.0!
        Me.MembershipEndsOnDayBox.Appearance = Appearance8
        Me.MembershipEndsOnDayBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MembershipEndsOnDayBox.Location = New System.Drawing.Point(464, 144)
        Me.MembershipEndsOnDayBox.Name = "MembershipEndsOnDayBox"
        Me.MembershipEndsOnDayBox.Size = New System.Drawing.Size(40, 24)
        Me.MembershipEndsOnDayBox.TabIndex = 98
        '
        'MembershipEndsTypeOptionSet
        '
        Appearance9.FontData.SizeInPoints = 9.0!
        Me.MembershipEndsTypeOptionSet.Appearance = Appearance9
        Me.MembershipEndsTypeOptionSet.BackColor = System.Drawing.Color.Transparent
        Me.MembershipEndsTypeOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.MembershipEndsTypeOptionSet.ItemAppearance = Appearance10
        ValueListItem3.DataValue = CType(1, Short)
        ValueListItem3.DisplayText = "Start Day"
        ValueListItem4.DataValue = CType(2, Short)
        ValueListItem4.DisplayText = "Day before Start Day"
        Appearance11.FontData.BoldAsString = "True"
        ValueListItem5.Appearance = Appearance11
        ValueListItem5.DataValue = CType(3, Short)
        ValueListItem5.DisplayText = "Day of Month"
        Me.MembershipEndsTypeOptionSet.Items.Add(ValueListItem3)
        Me.MembershipEndsTypeOptionSet.Items.Add(ValueListItem4)
        Me.MembershipEndsTypeOptionSet.Items.Add(ValueListItem5)
        Me.MembershipEndsTypeOptionSet.Location = New System.Drawing.Point(152, 152)
        Me.MembershipEndsTypeOptionSet.Name = "MembershipEndsTypeOptionSet"
        Me.MembershipEndsTypeOptionSet.Size = New System.Drawing.Size(312, 24)
        Me.MembershipEndsTypeOptionSet.TabIndex = 97
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(408, 104)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(152, 16)
        Me.Label33.TabIndex = 96
        Me.Label33.Text = "1 - 28, or 31 for end of month"
        '
        'MembershipStartsTypeOptionSet
        '
        Appearance12.FontData.SizeInPoints = 9.0!
        Me.MembershipStartsTypeOptionSet.Appearance = Appearance12
        Me.MembershipStartsTypeOptionSet.BackColor = System.Drawing.Color.Transparent
        Me.MembershipStartsTypeOptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.MembershipStartsTypeOptionSet.ItemAppearance = Appearance13
        Appearance14.FontData.BoldAsString = "True"
        ValueListItem6.Appearance = Appearance14
        ValueListItem6.DataValue = CType(1, Short)
        ValueListItem6.DisplayText = "Activity Date"
        ValueListItem7.DataValue = CType(2, Short)
        ValueListItem7.DisplayText = "Day of Month"
        Me.MembershipStartsTypeOptionSet.Items.Add(ValueListItem6)
        Me.MembershipStartsTypeOptionSet.Items.Add(ValueListItem7)
        Me.MembershipStartsTypeOptionSet.ItemSpacingHorizontal = 4
        Me.MembershipStartsTypeOptionSet.Location = New System.Drawing.Point(168, 104)
        Me.MembershipStartsTypeOptionSet.Name = "MembershipStartsTypeOptionSet"
        Me.MembershipStartsTypeOptionSet.Size = New System.Drawing.Size(192, 16)
        Me.MembershipStartsTypeOptionSet.TabIndex = 95
        '
        'MembershipPeriodNumberBox
        '
        Appearance15.FontData.SizeInPoints = 10.0!
        Me.MembershipPeriodNumberBox.Appearance = Appearance15
        Me.MembershipPeriodNumberBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MembershipPeriodNumberBox.Location = New System.Drawing.Point(136, 120)
        Me.MembershipPeriodNumberBox.Name = "MembershipPeriodNumberBox"
        Me.MembershipPeriodNumberBox.Size = New System.Drawing.Size(32, 24)
        Me.MembershipPeriodNumberBox.TabIndex = 72
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(24, 128)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 16)
        Me.Label29.TabIndex = 71
        Me.Label29.Text = "Membership Period is"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(24, 176)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 16)
        Me.Label30.TabIndex = 69
        Me.Label30.Text = "Late Renewal Starts On"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(24, 152)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 16)
        Me.Label31.TabIndex = 67
        Me.Label31.Text = "Membership Expires On"
        '
        'MembershipStartsOnDayBox
        '
        Appearance16.FontData.SizeInPoints = 10.0!
        Me.MembershipStartsOnDayBox.Appearance = Appearance16
        Me.MembershipStartsOnDayBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MembershipStartsOnDayBox.Location = New System.Drawing.Point(360, 96)
        Me.MembershipStartsOnDayBox.Name = "MembershipStartsOnDayBox"
        Me.MembershipStartsOnDayBox.Size = New System.Drawing.Size(40, 24)
        Me.MembershipStartsOnDayBox.TabIndex = 66
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(24, 104)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(144, 16)
        Me.Label32.TabIndex = 65
        Me.Label32.Text = "New Membership Starts On"
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Controls.Add(Me.DatabaseTaskGroupBox)
        Me.UltraTabPageControl12.Controls.Add(Me.UltraGroupBox17)
    End Sub

#End Region

End Class
