Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim UltraGridBand48 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("CategoryType", -1)
        Dim UltraGridColumn348 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CategoryType")
        Dim UltraGridColumn349 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim AppearanceX As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButtonX As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim UltraGridBand49 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Accounts", -1)
        Dim UltraGridColumn350 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AccountNumber")
        Dim UltraGridColumn351 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraGridBand50 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn352 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActivityID")
        Dim UltraGridColumn353 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NameKey")
        Dim UltraGridColumn354 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActivityDate")
        Dim UltraGridColumn355 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActivityCategory")
        Dim UltraGridColumn356 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Participation")
        Dim UltraGridColumn357 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CategoryType")
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn358 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Amount")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn359 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Count")
        Dim UltraGridColumn360 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Hours")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn361 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LookupFlag")
        Dim UltraGridColumn362 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActivityInformation")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand51 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Associates", -1)
        Dim UltraGridColumn363 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NameID")
        Dim UltraGridColumn364 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MasterNameID")
        Dim UltraGridColumn365 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MasterRelationship")
        Dim UltraGridColumn366 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Honorific")
        Dim UltraGridColumn367 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FirstName")
        Dim UltraGridColumn368 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastName")
        Dim UltraGridColumn369 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("GoToID", 0)
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand52 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Notes", -1)
        Dim UltraGridColumn370 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NoteID")
        Dim UltraGridColumn371 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NameID")
        Dim UltraGridColumn372 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PostedDate")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn373 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButtonX2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButtonX3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'ActivityTypeCombo
        '
        UltraGridColumn348.Header.Caption = "Activity Type"
        UltraGridColumn348.Header.VisiblePosition = 0
        UltraGridColumn349.Header.VisiblePosition = 1
        UltraGridBand48.Columns.AddRange(New Object() {UltraGridColumn348, UltraGridColumn349})
        Me.ActivityTypeCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand48)
        Me.ActivityTypeCombo.DisplayMember = ""
        Me.ActivityTypeCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.ActivityTypeCombo.DropDownWidth = 300
        Me.ActivityTypeCombo.LimitToList = True
        Me.ActivityTypeCombo.Location = New System.Drawing.Point(440, 112)
        Me.ActivityTypeCombo.Name = "ActivityTypeCombo"
        Me.ActivityTypeCombo.Size = New System.Drawing.Size(96, 23)
        Me.ActivityTypeCombo.TabIndex = 3
        Me.ActivityTypeCombo.ValueMember = ""
        Me.ActivityTypeCombo.Visible = False
        '
        'ActivityDateCombo
        '
        AppearanceX.FontData.SizeInPoints = 10.0!
        Me.ActivityDateCombo.Appearance = AppearanceX
        Me.ActivityDateCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ActivityDateCombo.CalendarLook = Me.UltraCalendarLook1
        Me.ActivityDateCombo.DateButtons.Add(DateButtonX)
        Me.ActivityDateCombo.Location = New System.Drawing.Point(112, 80)
        Me.ActivityDateCombo.Name = "ActivityDateCombo"
        Me.ActivityDateCombo.NonAutoSizeHeight = 23
        Me.ActivityDateCombo.NullDateLabel = ""
        Me.ActivityDateCombo.Size = New System.Drawing.Size(112, 21)
        Me.ActivityDateCombo.TabIndex = 4
        Me.ActivityDateCombo.Value = resources.GetObject("ActivityDateCombo.Value")
        '
        'AccountCombo
        '
        Me.AccountCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.AccountCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn350.Header.Caption = "Account Number"
        UltraGridColumn350.Header.VisiblePosition = 0
        UltraGridColumn350.MaxLength = 10
        UltraGridColumn350.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn351.Header.VisiblePosition = 1
        UltraGridBand49.Columns.AddRange(New Object() {UltraGridColumn350, UltraGridColumn351})
        Me.AccountCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand49)
        Me.AccountCombo.DisplayMember = ""
        Me.AccountCombo.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.AccountCombo.DropDownWidth = 300
        Me.AccountCombo.LimitToList = True
        Me.AccountCombo.Location = New System.Drawing.Point(480, 128)
        Me.AccountCombo.Name = "AccountCombo"
        Me.AccountCombo.Size = New System.Drawing.Size(108, 23)
        Me.AccountCombo.TabIndex = 2
        Me.AccountCombo.ValueMember = ""
        Me.AccountCombo.Visible = False
        '
        'StatusCombo
        '
        Me.StatusCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.StatusCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem5.DataValue = "A"
        ValueListItem5.DisplayText = "Active"
        ValueListItem6.DataValue = "I"
        ValueListItem6.DisplayText = "Inactive"
        Me.StatusCombo.Items.Add(ValueListItem5)
        Me.StatusCombo.Items.Add(ValueListItem6)
        Me.StatusCombo.LimitToList = True
        Me.StatusCombo.Location = New System.Drawing.Point(568, 88)
        Me.StatusCombo.Name = "StatusCombo"
        Me.StatusCombo.Size = New System.Drawing.Size(88, 23)
        Me.StatusCombo.TabIndex = 1
        Me.StatusCombo.Visible = False
        '
        'MembershipProcessCombo
        '
        Me.MembershipProcessCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.MembershipProcessCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem7.DataValue = "N"
        ValueListItem7.DisplayText = "New Member"
        ValueListItem8.DataValue = "R"
        ValueListItem8.DisplayText = "Renew Member"
        Me.MembershipProcessCombo.Items.Add(ValueListItem7)
        Me.MembershipProcessCombo.Items.Add(ValueListItem8)
        Me.MembershipProcessCombo.LimitToList = True
        Me.MembershipProcessCombo.Location = New System.Drawing.Point(544, 168)
        Me.MembershipProcessCombo.Name = "MembershipProcessCombo"
        Me.MembershipProcessCombo.Size = New System.Drawing.Size(112, 23)
        Me.MembershipProcessCombo.TabIndex = 2
        Me.MembershipProcessCombo.Visible = False
        '
        'PasswordTextbox
        '
        Me.PasswordTextbox.Location = New System.Drawing.Point(680, 152)
        Me.PasswordTextbox.Name = "PasswordTextbox"
        Me.PasswordTextbox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextbox.Size = New System.Drawing.Size(16, 23)
        Me.PasswordTextbox.TabIndex = 1
        Me.PasswordTextbox.Visible = False
        '
        'UltraTabPageControl20
        '
        Me.UltraTabPageControl20.Controls.Add(Me.NameActivityGrid)
        Me.UltraTabPageControl20.Location = New System.Drawing.Point(84, 2)
        Me.UltraTabPageControl20.Name = "UltraTabPageControl20"
        Me.UltraTabPageControl20.Size = New System.Drawing.Size(578, 292)
        '
        'NameActivityGrid
        '
        Me.NameActivityGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.NameActivityGrid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NameActivityGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.NameActivityGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.NameActivityGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand50.AddButtonCaption = "Add Activity"
        UltraGridColumn352.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn352.Header.VisiblePosition = 3
        UltraGridColumn352.Hidden = True
        UltraGridColumn353.Header.VisiblePosition = 4
        UltraGridColumn353.Hidden = True
        UltraGridColumn354.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn354.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.PlainText
        UltraGridColumn354.EditorControl = Me.LogActivityDateCombo
        UltraGridColumn354.Header.Caption = "Date"
        UltraGridColumn354.Header.Fixed = True
        UltraGridColumn354.Header.VisiblePosition = 2
        UltraGridColumn354.RowLayoutColumnInfo.OriginX = 1
        UltraGridColumn354.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn354.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn354.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn354.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn354.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown
        UltraGridColumn354.Width = 81
        UltraGridColumn355.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.PlainText
        UltraGridColumn355.EditorControl = Me.ActivityCategoryCombo
        UltraGridColumn355.Header.Caption = "Activity"
        UltraGridColumn355.Header.Fixed = True
        UltraGridColumn355.Header.VisiblePosition = 0
        UltraGridColumn355.RowLayoutColumnInfo.OriginX = 3
        UltraGridColumn355.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn355.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(157, 0)
        UltraGridColumn355.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn355.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn355.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown
        UltraGridColumn355.Width = 142
        UltraGridColumn356.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.PlainText
        UltraGridColumn356.EditorControl = Me.ActivityParticipationCombo
        UltraGridColumn356.Header.Fixed = True
        UltraGridColumn356.Header.VisiblePosition = 1
        UltraGridColumn356.RowLayoutColumnInfo.OriginX = 5
        UltraGridColumn356.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn356.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(101, 0)
        UltraGridColumn356.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn356.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn356.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown
        UltraGridColumn356.Width = 85
        UltraGridColumn357.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Appearance64.BackColor = System.Drawing.Color.AliceBlue
        UltraGridColumn357.CellAppearance = Appearance64
        UltraGridColumn357.Header.Caption = "Activity Type"
        UltraGridColumn357.Header.VisiblePosition = 5
        UltraGridColumn357.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn357.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn357.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(88, 0)
        UltraGridColumn357.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn357.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn358.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn358.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Appearance75.BackColor = System.Drawing.Color.AliceBlue
        Appearance75.TextHAlign = Infragistics.Win.HAlign.Right
        UltraGridColumn358.CellAppearance = Appearance75
        UltraGridColumn358.DefaultCellValue = "0"
        UltraGridColumn358.Format = ""
        UltraGridColumn358.Header.VisiblePosition = 8
        UltraGridColumn358.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        UltraGridColumn358.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        UltraGridColumn358.MaskInput = "{currency:-9.2}"
        UltraGridColumn358.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow
        UltraGridColumn358.RowLayoutColumnInfo.OriginX = 7
        UltraGridColumn358.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn358.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn358.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn358.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Currency
        UltraGridColumn358.Width = 77
        UltraGridColumn359.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn359.DefaultCellValue = "1"
        UltraGridColumn359.Header.VisiblePosition = 6
        UltraGridColumn359.RowLayoutColumnInfo.OriginX = 11
        UltraGridColumn359.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn359.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(49, 0)
        UltraGridColumn359.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn359.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn360.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Appearance63.TextHAlign = Infragistics.Win.HAlign.Right
        UltraGridColumn360.CellAppearance = Appearance63
        UltraGridColumn360.DefaultCellValue = "0"
        UltraGridColumn360.Header.VisiblePosition = 7
        UltraGridColumn360.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow
        UltraGridColumn360.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn360.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn360.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(52, 0)
        UltraGridColumn360.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn360.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn360.Width = 42
        UltraGridColumn361.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn361.DefaultCellValue = "Y"
        UltraGridColumn361.EditorControl = Me.LookupCombo
        UltraGridColumn361.Header.Caption = "LkUp"
        UltraGridColumn361.Header.VisiblePosition = 9
        UltraGridColumn361.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn361.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn361.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(38, 0)
        UltraGridColumn361.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn361.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn361.Width = 32
        UltraGridColumn362.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn362.Header.Caption = "Activity Information"
        UltraGridColumn362.Header.VisiblePosition = 10
        UltraGridColumn362.RowLayoutColumnInfo.OriginX = 9
        UltraGridColumn362.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn362.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn362.RowLayoutColumnInfo.SpanY = 2
        UltraGridBand50.Columns.AddRange(New Object() {UltraGridColumn352, UltraGridColumn353, UltraGridColumn354, UltraGridColumn355, UltraGridColumn356, UltraGridColumn357, UltraGridColumn358, UltraGridColumn359, UltraGridColumn360, UltraGridColumn361, UltraGridColumn362})
        Appearance48.FontData.SizeInPoints = 10.0!
        UltraGridBand50.Override.RowAppearance = Appearance48
        UltraGridBand50.UseRowLayout = True
        Me.NameActivityGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand50)
        Me.NameActivityGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.NameActivityGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.NameActivityGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.NameActivityGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.NameActivityGrid.DisplayLayout.Override.FilterClearButtonLocation = Infragistics.Win.UltraWinGrid.FilterClearButtonLocation.RowAndCell
        Me.NameActivityGrid.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Equals
        Me.NameActivityGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons
        Me.NameActivityGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.NameActivityGrid.DisplayLayout.UseFixedHeaders = True
        Me.NameActivityGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameActivityGrid.Location = New System.Drawing.Point(8, 8)
        Me.NameActivityGrid.Name = "NameActivityGrid"
        Me.NameActivityGrid.Size = New System.Drawing.Size(552, 272)
        Me.NameActivityGrid.TabIndex = 47
        Me.NameActivityGrid.Text = "Double-click at left of item to view/edit - click column heads to sort - use fun" & _
            "nel icons to filter"
        '
        'UltraTabPageControl22
        '
        Me.UltraTabPageControl22.Controls.Add(Me.NameAssociateGrid)
        Me.UltraTabPageControl22.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl22.Name = "UltraTabPageControl22"
        Me.UltraTabPageControl22.Size = New System.Drawing.Size(578, 292)
        '
        'NameAssociateGrid
        '
        Me.NameAssociateGrid.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Me.NameAssociateGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.NameAssociateGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.NameAssociateGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand51.AddButtonCaption = "Add Associate"
        UltraGridColumn363.Header.VisiblePosition = 0
        UltraGridColumn363.Hidden = True
        UltraGridColumn364.Header.VisiblePosition = 1
        UltraGridColumn364.Hidden = True
        UltraGridColumn365.EditorControl = Me.RelationshipSelectCombo
        UltraGridColumn365.Header.Caption = "Relationship"
        UltraGridColumn365.Header.VisiblePosition = 2
        UltraGridColumn365.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn365.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn365.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn365.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn365.Width = 105
        UltraGridColumn366.Header.Caption = "Hon"
        UltraGridColumn366.Header.VisiblePosition = 3
        UltraGridColumn366.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(52, 0)
        UltraGridColumn367.Header.VisiblePosition = 4
        UltraGridColumn367.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(125, 0)
        UltraGridColumn368.Header.VisiblePosition = 5
        UltraGridColumn368.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(157, 0)
        UltraGridColumn369.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        Appearance61.FontData.BoldAsString = "True"
        Appearance61.FontData.SizeInPoints = 10.0!
        UltraGridColumn369.CellButtonAppearance = Appearance61
        UltraGridColumn369.DefaultCellValue = ""
        UltraGridColumn369.Header.Caption = ""
        UltraGridColumn369.Header.VisiblePosition = 6
        UltraGridColumn369.NullText = "->"
        UltraGridColumn369.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn369.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn369.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn369.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn369.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGridColumn369.Width = 30
        UltraGridBand51.Columns.AddRange(New Object() {UltraGridColumn363, UltraGridColumn364, UltraGridColumn365, UltraGridColumn366, UltraGridColumn367, UltraGridColumn368, UltraGridColumn369})
        UltraGridBand51.UseRowLayout = True
        Me.NameAssociateGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand51)
        Me.NameAssociateGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.NameAssociateGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.NameAssociateGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.NameAssociateGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameAssociateGrid.Location = New System.Drawing.Point(8, 8)
        Me.NameAssociateGrid.Name = "NameAssociateGrid"
        Me.NameAssociateGrid.Size = New System.Drawing.Size(560, 272)
        Me.NameAssociateGrid.TabIndex = 0
        Me.NameAssociateGrid.Text = "Associates"
        '
        'UltraTabPageControl21
        '
        Me.UltraTabPageControl21.Controls.Add(Me.NameNoteGrid)
        Me.UltraTabPageControl21.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl21.Name = "UltraTabPageControl21"
        Me.UltraTabPageControl21.Size = New System.Drawing.Size(578, 292)
        '
        'NameNoteGrid
        '
        Me.NameNoteGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.NameNoteGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.NameNoteGrid.DisplayLayout.AddNewBox.Prompt = " "
        Me.NameNoteGrid.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        UltraGridBand52.AddButtonCaption = "Add Note"
        UltraGridBand52.ColHeadersVisible = False
        UltraGridColumn370.Header.VisiblePosition = 0
        UltraGridColumn370.Hidden = True
        UltraGridColumn371.Header.VisiblePosition = 1
        UltraGridColumn371.Hidden = True
        UltraGridColumn372.AutoSizeEdit = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn372.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Appearance77.BackColor = System.Drawing.Color.AliceBlue
        UltraGridColumn372.CellAppearance = Appearance77
        UltraGridColumn372.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn372.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn372.Format = ""
        UltraGridColumn372.Header.Caption = ""
        UltraGridColumn372.Header.Enabled = False
        UltraGridColumn372.Header.VisiblePosition = 2
        UltraGridColumn372.MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        UltraGridColumn372.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        UltraGridColumn372.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow
        UltraGridColumn372.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn372.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn372.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(85, 58)
        UltraGridColumn372.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn372.RowLayoutColumnInfo.SpanY = 1
        UltraGridColumn372.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DateTime
        UltraGridColumn372.TabStop = False
        UltraGridColumn373.CellMultiLine = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn373.Header.Caption = ""
        UltraGridColumn373.Header.Enabled = False
        UltraGridColumn373.Header.VisiblePosition = 3
        UltraGridColumn373.MaxLength = 16000
        UltraGridColumn373.RowLayoutColumnInfo.OriginX = 1
        UltraGridColumn373.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn373.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(376, 58)
        UltraGridColumn373.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn373.RowLayoutColumnInfo.SpanY = 1
        UltraGridBand52.Columns.AddRange(New Object() {UltraGridColumn370, UltraGridColumn371, UltraGridColumn372, UltraGridColumn373})
        UltraGridBand52.UseRowLayout = True
        Me.NameNoteGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand52)
        Me.NameNoteGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.NameNoteGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.NameNoteGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.NameNoteGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameNoteGrid.Location = New System.Drawing.Point(8, 8)
        Me.NameNoteGrid.Name = "NameNoteGrid"
        Me.NameNoteGrid.Size = New System.Drawing.Size(560, 272)
        Me.NameNoteGrid.TabIndex = 0
        Me.NameNoteGrid.Text = "Notes"
        '
        'UltraTabPageControl23
        '
        Me.UltraTabPageControl23.Controls.Add(Me.UltraLabel51)
        Me.UltraTabPageControl23.Controls.Add(Me.ImportBatchBox)
        Me.UltraTabPageControl23.Controls.Add(Me.NameDateField2Box)
        Me.UltraTabPageControl23.Controls.Add(Me.NameDateField1Box)
        Me.UltraTabPageControl23.Controls.Add(Me.DateField2Label)
        Me.UltraTabPageControl23.Controls.Add(Me.DateField1Label)
        Me.UltraTabPageControl23.Controls.Add(Me.TextField2Label)
        Me.UltraTabPageControl23.Controls.Add(Me.TextField1Label)
        Me.UltraTabPageControl23.Controls.Add(Me.NameTextField2Box)
        Me.UltraTabPageControl23.Controls.Add(Me.NameTextField1Box)
        Me.UltraTabPageControl23.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl23.Name = "UltraTabPageControl23"
        Me.UltraTabPageControl23.Size = New System.Drawing.Size(578, 292)
        '
        'UltraLabel51
        '
        Me.UltraLabel51.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel51.Location = New System.Drawing.Point(24, 248)
        Me.UltraLabel51.Name = "UltraLabel51"
        Me.UltraLabel51.Size = New System.Drawing.Size(112, 16)
        Me.UltraLabel51.TabIndex = 81
        Me.UltraLabel51.Text = "Import Batch"
        '
        'ImportBatchBox
        '
        Appearance14.FontData.SizeInPoints = 10.0!
        Me.ImportBatchBox.Appearance = Appearance14
        Me.ImportBatchBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportBatchBox.Location = New System.Drawing.Point(144, 248)
        Me.ImportBatchBox.Name = "ImportBatchBox"
        Me.ImportBatchBox.Size = New System.Drawing.Size(160, 24)
        Me.ImportBatchBox.TabIndex = 80
        '
        'NameDateField2Box
        '
        Appearance21.FontData.SizeInPoints = 10.0!
        Me.NameDateField2Box.Appearance = Appearance21
        Me.NameDateField2Box.BackColor = System.Drawing.SystemColors.Window
        Me.NameDateField2Box.CalendarLook = Me.UltraCalendarLook1
        Me.NameDateField2Box.DateButtons.Add(DateButtonX2)
        Me.NameDateField2Box.Location = New System.Drawing.Point(144, 120)
        Me.NameDateField2Box.Name = "NameDateField2Box"
        Me.NameDateField2Box.NonAutoSizeHeight = 23
        Me.NameDateField2Box.NullDateLabel = ""
        Me.NameDateField2Box.Size = New System.Drawing.Size(112, 21)
        Me.NameDateField2Box.TabIndex = 79
        Me.NameDateField2Box.Value = resources.GetObject("NameDateField2Box.Value")
        '
        'NameDateField1Box
        '
        Appearance22.FontData.SizeInPoints = 10.0!
        Me.NameDateField1Box.Appearance = Appearance22
        Me.NameDateField1Box.BackColor = System.Drawing.SystemColors.Window
        Me.NameDateField1Box.CalendarLook = Me.UltraCalendarLook1
        Me.NameDateField1Box.DateButtons.Add(DateButtonX3)
        Me.NameDateField1Box.Location = New System.Drawing.Point(144, 88)
        Me.NameDateField1Box.Name = "NameDateField1Box"
        Me.NameDateField1Box.NonAutoSizeHeight = 23
        Me.NameDateField1Box.NullDateLabel = ""
        Me.NameDateField1Box.Size = New System.Drawing.Size(112, 21)
        Me.NameDateField1Box.TabIndex = 78
        Me.NameDateField1Box.Value = resources.GetObject("NameDateField1Box.Value")
        '
        'DateField2Label
        '
        Me.DateField2Label.BackColor = System.Drawing.Color.Transparent
        Me.DateField2Label.Location = New System.Drawing.Point(24, 120)
        Me.DateField2Label.Name = "DateField2Label"
        Me.DateField2Label.Size = New System.Drawing.Size(112, 16)
        Me.DateField2Label.TabIndex = 77
        Me.DateField2Label.Text = "Other Info"
        '
        'DateField1Label
        '
        Me.DateField1Label.BackColor = System.Drawing.Color.Transparent
        Me.DateField1Label.Location = New System.Drawing.Point(24, 88)
        Me.DateField1Label.Name = "DateField1Label"
        Me.DateField1Label.Size = New System.Drawing.Size(112, 16)
        Me.DateField1Label.TabIndex = 76
        Me.DateField1Label.Text = "Other Info"
        '
        'TextField2Label
        '
        Me.TextField2Label.BackColor = System.Drawing.Color.Transparent
        Me.TextField2Label.Location = New System.Drawing.Point(24, 56)
        Me.TextField2Label.Name = "TextField2Label"
        Me.TextField2Label.Size = New System.Drawing.Size(112, 16)
        Me.TextField2Label.TabIndex = 75
        Me.TextField2Label.Text = "Other Info"
        '
        'TextField1Label
        '
        Me.TextField1Label.BackColor = System.Drawing.Color.Transparent
        Me.TextField1Label.Location = New System.Drawing.Point(24, 24)
        Me.TextField1Label.Name = "TextField1Label"
        Me.TextField1Label.Size = New System.Drawing.Size(112, 16)
        Me.TextField1Label.TabIndex = 74
        Me.TextField1Label.Text = "Other Info"
        '
        'NameTextField2Box
        '
        Appearance25.FontData.SizeInPoints = 10.0!
        Me.NameTextField2Box.Appearance = Appearance25
        Me.NameTextField2Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextField2Box.Location = New System.Drawing.Point(144, 56)
        Me.NameTextField2Box.Name = "NameTextField2Box"
        Me.NameTextField2Box.Size = New System.Drawing.Size(344, 24)
        Me.NameTextField2Box.TabIndex = 73
        '
        'NameTextField1Box
        '
        Appearance26.FontData.SizeInPoints = 10.0!
        Me.NameTextField1Box.Appearance = Appearance26
        Me.NameTextField1Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextField1Box.Location = New System.Drawing.Point(144, 24)
        Me.NameTextField1Box.Name = "NameTextField1Box"
        Me.NameTextField1Box.Size = New System.Drawing.Size(344, 24)
        Me.NameTextField1Box.TabIndex = 72
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.UltraGroupBox25)
        Me.UltraTabPageControl9.Controls.Add(Me.MergeDirectoryBrowseButton)
        Me.UltraTabPageControl9.Controls.Add(Me.MergeDirectoryBox)
        Me.UltraTabPageControl9.Controls.Add(Me.UltraLabel39)
        Me.UltraTabPageControl9.Controls.Add(Me.LogMeOnCheckbox)
        Me.UltraTabPageControl9.Controls.Add(Me.NamePrinterButton)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(94, 2)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(704, 532)
        '
        'UltraGroupBox25
        '
        Me.UltraGroupBox25.Controls.Add(Me.MyEmailAddressBox)
        Me.UltraGroupBox25.Controls.Add(Me.UltraLabel57)
        Me.UltraGroupBox25.Controls.Add(Me.SubjectBox)
        Me.UltraGroupBox25.Controls.Add(Me.UltraLabel56)
        Me.UltraGroupBox25.Controls.Add(Me.UltraLabel49)
        Me.UltraGroupBox25.Controls.Add(Me.EmailPasswordBox)
        Me.UltraGroupBox25.Controls.Add(Me.SMTPServerBox)
        Me.UltraGroupBox25.Controls.Add(Me.UltraLabel55)
        Me.UltraGroupBox25.Controls.Add(Me.UltraLabel54)
        Me.UltraGroupBox25.Controls.Add(Me.EmailAccountNameBox)
        Me.UltraGroupBox25.Controls.Add(Me.ServerCheckbox)
        Me.UltraGroupBox25.Location = New System.Drawing.Point(24, 72)
        Me.UltraGroupBox25.Name = "UltraGroupBox25"
        Me.UltraGroupBox25.Size = New System.Drawing.Size(366, 267)
        Me.UltraGroupBox25.SupportThemes = False
        Me.UltraGroupBox25.TabIndex = 113
        Me.UltraGroupBox25.Text = "Email"
        '
        'MyEmailAddressBox
        '
        Appearance52.FontData.SizeInPoints = 10.0!
        Me.MyEmailAddressBox.Appearance = Appearance52
        Me.MyEmailAddressBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyEmailAddressBox.Location = New System.Drawing.Point(15, 37)
        Me.MyEmailAddressBox.Name = "MyEmailAddressBox"
        Me.MyEmailAddressBox.Size = New System.Drawing.Size(332, 24)
        Me.MyEmailAddressBox.TabIndex = 113
        '
        'UltraLabel57
        '
        Me.UltraLabel57.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel57.Location = New System.Drawing.Point(15, 21)
        Me.UltraLabel57.Name = "UltraLabel57"
        Me.UltraLabel57.Size = New System.Drawing.Size(192, 16)
        Me.UltraLabel57.TabIndex = 114
        Me.UltraLabel57.Text = "My Name <My Email Address>"
        '
        'SubjectBox
        '
        Appearance53.FontData.SizeInPoints = 10.0!
        Me.SubjectBox.Appearance = Appearance53
        Me.SubjectBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectBox.Location = New System.Drawing.Point(15, 85)
        Me.SubjectBox.Name = "SubjectBox"
        Me.SubjectBox.Size = New System.Drawing.Size(332, 24)
        Me.SubjectBox.TabIndex = 104
        '
        'UltraLabel56
        '
        Me.UltraLabel56.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel56.Location = New System.Drawing.Point(34, 222)
        Me.UltraLabel56.Name = "UltraLabel56"
        Me.UltraLabel56.Size = New System.Drawing.Size(84, 16)
        Me.UltraLabel56.TabIndex = 112
        Me.UltraLabel56.Text = "Password"
        '
        'UltraLabel49
        '
        Me.UltraLabel49.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel49.Location = New System.Drawing.Point(15, 69)
        Me.UltraLabel49.Name = "UltraLabel49"
        Me.UltraLabel49.Size = New System.Drawing.Size(192, 16)
        Me.UltraLabel49.TabIndex = 105
        Me.UltraLabel49.Text = "Email Subject (for auto fill-in)"
        '
        'EmailPasswordBox
        '
        Appearance58.FontData.SizeInPoints = 10.0!
        Me.EmailPasswordBox.Appearance = Appearance58
        Me.EmailPasswordBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailPasswordBox.Location = New System.Drawing.Point(124, 219)
        Me.EmailPasswordBox.Name = "EmailPasswordBox"
        Me.EmailPasswordBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.EmailPasswordBox.Size = New System.Drawing.Size(131, 24)
        Me.EmailPasswordBox.TabIndex = 111
        '
        'SMTPServerBox
        '
        Appearance54.FontData.SizeInPoints = 10.0!
        Me.SMTPServerBox.Appearance = Appearance54
        Me.SMTPServerBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPServerBox.Location = New System.Drawing.Point(15, 137)
        Me.SMTPServerBox.Name = "SMTPServerBox"
        Me.SMTPServerBox.Size = New System.Drawing.Size(240, 24)
        Me.SMTPServerBox.TabIndex = 106
        '
        'UltraLabel55
        '
        Me.UltraLabel55.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel55.Location = New System.Drawing.Point(34, 192)
        Me.UltraLabel55.Name = "UltraLabel55"
        Me.UltraLabel55.Size = New System.Drawing.Size(84, 16)
        Me.UltraLabel55.TabIndex = 110
        Me.UltraLabel55.Text = "Account name"
        '
        'UltraLabel54
        '
        Me.UltraLabel54.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel54.Location = New System.Drawing.Point(15, 115)
        Me.UltraLabel54.Name = "UltraLabel54"
        Me.UltraLabel54.Size = New System.Drawing.Size(192, 16)
        Me.UltraLabel54.TabIndex = 107
        Me.UltraLabel54.Text = "Outgoing mail (SMTP) server"
        '
        'EmailAccountNameBox
        '
        Appearance55.FontData.SizeInPoints = 10.0!
        Me.EmailAccountNameBox.Appearance = Appearance55
        Me.EmailAccountNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailAccountNameBox.Location = New System.Drawing.Point(124, 189)
        Me.EmailAccountNameBox.Name = "EmailAccountNameBox"
        Me.EmailAccountNameBox.Size = New System.Drawing.Size(223, 24)
        Me.EmailAccountNameBox.TabIndex = 109
        '
        'ServerCheckbox
        '
        Appearance56.FontData.SizeInPoints = 9.0!
        Me.ServerCheckbox.Appearance = Appearance56
        Me.ServerCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.ServerCheckbox.Location = New System.Drawing.Point(15, 167)
        Me.ServerCheckbox.Name = "ServerCheckbox"
        Me.ServerCheckbox.Size = New System.Drawing.Size(232, 20)
        Me.ServerCheckbox.TabIndex = 108
        Me.ServerCheckbox.Text = "Server requires authentication"
        '
        'MergeDirectoryBrowseButton
        '
        Me.MergeDirectoryBrowseButton.Location = New System.Drawing.Point(311, 29)
        Me.MergeDirectoryBrowseButton.Name = "MergeDirectoryBrowseButton"
        Me.MergeDirectoryBrowseButton.Size = New System.Drawing.Size(79, 24)
        Me.MergeDirectoryBrowseButton.TabIndex = 103
        Me.MergeDirectoryBrowseButton.Text = "Browse..."
        '
        'MergeDirectoryBox
        '
        Appearance57.FontData.SizeInPoints = 10.0!
        Me.MergeDirectoryBox.Appearance = Appearance57
        Me.MergeDirectoryBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MergeDirectoryBox.Location = New System.Drawing.Point(24, 29)
        Me.MergeDirectoryBox.Name = "MergeDirectoryBox"
        Me.MergeDirectoryBox.Size = New System.Drawing.Size(271, 24)
        Me.MergeDirectoryBox.TabIndex = 102
        '
        'UltraLabel39
        '
        Me.UltraLabel39.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel39.Location = New System.Drawing.Point(24, 13)
        Me.UltraLabel39.Name = "UltraLabel39"
        Me.UltraLabel39.Size = New System.Drawing.Size(168, 16)
        Me.UltraLabel39.TabIndex = 101
        Me.UltraLabel39.Text = "Merge Documents Directory"
        '
        'LogMeOnCheckbox
        '
        Appearance87.FontData.SizeInPoints = 9.0!
        Me.LogMeOnCheckbox.Appearance = Appearance87
    End Sub

End Class
