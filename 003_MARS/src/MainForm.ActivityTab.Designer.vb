#Region " Imports "

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.Misc

#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton8 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NameID")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FirstName")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastName")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("StreetAddress")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("City")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("State")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Zip")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Participation", -1)
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Participation")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PartDescription")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ProcessFlag")
        Dim UltraGridBand5 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Category", -1)
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Category")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CatDescription")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AccountNumber")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EditorButton7 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance

        Me.MembershipDateCombo.TabIndex = 8
        Me.MembershipDateCombo.Value = resources.GetObject("MembershipDateCombo.Value")
        '
        'UltraLabel12
        '
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraLabel12.Appearance = Appearance1
        Me.UltraLabel12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Location = New System.Drawing.Point(8, 80)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel12.TabIndex = 19
        Me.UltraLabel12.Text = "Join Date"
        '
        'UltraLabel11
        '
        Me.UltraLabel11.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Location = New System.Drawing.Point(8, 52)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(56, 16)
        Me.UltraLabel11.TabIndex = 18
        Me.UltraLabel11.Text = "Category"
        '
        'UltraLabel10
        '
        Me.UltraLabel10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Location = New System.Drawing.Point(8, 23)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(48, 16)
        Me.UltraLabel10.TabIndex = 16
        Me.UltraLabel10.Text = "Status"
        '
        'JoinDateCombo
        '
        Appearance2.FontData.SizeInPoints = 10.0!
        Me.JoinDateCombo.Appearance = Appearance2
        Me.JoinDateCombo.BackColor = System.Drawing.SystemColors.Window
        Me.JoinDateCombo.CalendarLook = UltraCalendarLook1
        Me.JoinDateCombo.DateButtons.Add(DateButton8)
        Me.JoinDateCombo.Location = New System.Drawing.Point(72, 80)
        Me.JoinDateCombo.Name = "JoinDateCombo"
        Me.JoinDateCombo.NonAutoSizeHeight = 23
        Me.JoinDateCombo.NullDateLabel = ""
        Me.JoinDateCombo.Size = New System.Drawing.Size(104, 21)
        Me.JoinDateCombo.TabIndex = 6
        Me.JoinDateCombo.Value = resources.GetObject("JoinDateCombo.Value")
        '
        'MembershipStatusCombo
        '
        Appearance33.FontData.SizeInPoints = 10.0!
        Me.MembershipStatusCombo.Appearance = Appearance33
        Me.MembershipStatusCombo.AutoComplete = True
        Me.MembershipStatusCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.MembershipStatusCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MembershipStatusCombo.HideSelection = False
        Appearance34.ForeColor = System.Drawing.Color.Black
        Me.MembershipStatusCombo.ItemAppearance = Appearance34
        ValueListItem22.DataValue = ""
        ValueListItem23.DataValue = "Active"
        ValueListItem23.DisplayText = "Active"
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        ValueListItem24.Appearance = Appearance17
        ValueListItem24.DataValue = "Expired"
        ValueListItem24.DisplayText = "Expired"
        Me.MembershipStatusCombo.Items.Add(ValueListItem22)
        Me.MembershipStatusCombo.Items.Add(ValueListItem23)
        Me.MembershipStatusCombo.Items.Add(ValueListItem24)
        Me.MembershipStatusCombo.LimitToList = True
        Me.MembershipStatusCombo.Location = New System.Drawing.Point(72, 23)
        Me.MembershipStatusCombo.Name = "MembershipStatusCombo"
        Me.MembershipStatusCombo.Size = New System.Drawing.Size(104, 24)
        Me.MembershipStatusCombo.TabIndex = 2
        '
        'NameRecordNavigator
        '
        Me.NameRecordNavigator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NameRecordNavigator.Count = 0
        Me.NameRecordNavigator.Index = 0
        Me.NameRecordNavigator.Location = New System.Drawing.Point(256, 552)
        Me.NameRecordNavigator.Name = "NameRecordNavigator"
        Me.NameRecordNavigator.Size = New System.Drawing.Size(224, 24)
        Me.NameRecordNavigator.TabIndex = 1
        '
        'ActivityTabPageControl
        '
        Me.ActivityTabPageControl.AutoScroll = True
        Me.ActivityTabPageControl.Controls.Add(Me.EndBatchButton)
        Me.ActivityTabPageControl.Controls.Add(Me.StartBatchButton)
        Me.ActivityTabPageControl.Controls.Add(Me.UltraGroupBox15)
        Me.ActivityTabPageControl.Controls.Add(Me.UltraGroupBox14)
        Me.ActivityTabPageControl.Controls.Add(Me.ActivityGroupBox)
        Me.ActivityTabPageControl.Controls.Add(Me.ActivityRecordNavigator)
        Me.ActivityTabPageControl.Controls.Add(Me.UltraGroupBox20)
        Me.ActivityTabPageControl.Location = New System.Drawing.Point(-10000, -10000)
        Me.ActivityTabPageControl.Name = "ActivityTabPageControl"
        Me.ActivityTabPageControl.Size = New System.Drawing.Size(820, 584)
        '
        'EndBatchButton
        '
        Appearance35.FontData.BoldAsString = "True"
        Appearance35.FontData.SizeInPoints = 10.0!
        Appearance35.ForeColor = System.Drawing.Color.Peru
        Me.EndBatchButton.Appearance = Appearance35
        Me.EndBatchButton.ButtonStyle = CType(7, Infragistics.Win.UIElementButtonStyle)
        Me.EndBatchButton.Enabled = False
        Me.EndBatchButton.Location = New System.Drawing.Point(304, 8)
        Me.EndBatchButton.Name = "EndBatchButton"
        Me.EndBatchButton.Size = New System.Drawing.Size(104, 28)
        Me.EndBatchButton.TabIndex = 110
        Me.EndBatchButton.Text = "&End Batch"
        '
        'StartBatchButton
        '
        Appearance36.FontData.BoldAsString = "True"
        Appearance36.FontData.SizeInPoints = 10.0!
        Appearance36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.StartBatchButton.Appearance = Appearance36
        Me.StartBatchButton.ButtonStyle = CType(7, Infragistics.Win.UIElementButtonStyle)
        Me.StartBatchButton.Location = New System.Drawing.Point(16, 8)
        Me.StartBatchButton.Name = "StartBatchButton"
        Me.StartBatchButton.Size = New System.Drawing.Size(104, 28)
        Me.StartBatchButton.TabIndex = 109
        Me.StartBatchButton.Text = "Start &Batch"
        '
        'UltraGroupBox15
        '
        Me.UltraGroupBox15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox15.Controls.Add(Me.NameLookupGrid)
        Me.UltraGroupBox15.Controls.Add(Me.LookupLastNameBox)
        Me.UltraGroupBox15.Controls.Add(Me.LookupFirstNameBox)
        Me.UltraGroupBox15.Location = New System.Drawing.Point(416, 48)
        Me.UltraGroupBox15.Name = "UltraGroupBox15"
        Me.UltraGroupBox15.Size = New System.Drawing.Size(392, 280)
        Me.UltraGroupBox15.SupportThemes = False
        Me.UltraGroupBox15.TabIndex = 98
        Me.UltraGroupBox15.Text = "Quick Name Lookup"
        '
        'NameLookupGrid
        '
        Me.NameLookupGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance37.FontData.SizeInPoints = 9.0!
        UltraGridColumn1.CellAppearance = Appearance37
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 95
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 115
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 91
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 45
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 54
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7})
        Me.NameLookupGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.NameLookupGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.NameLookupGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.NameLookupGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.NameLookupGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.NameLookupGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLookupGrid.Location = New System.Drawing.Point(16, 48)
        Me.NameLookupGrid.Name = "NameLookupGrid"
        Me.NameLookupGrid.Size = New System.Drawing.Size(368, 200)
        Me.NameLookupGrid.TabIndex = 64
        Me.NameLookupGrid.Text = "Double-click name to insert ID"
        '
        'LookupLastNameBox
        '
        Me.LookupLastNameBox.Location = New System.Drawing.Point(128, 24)
        Me.LookupLastNameBox.Name = "LookupLastNameBox"
        Me.LookupLastNameBox.Size = New System.Drawing.Size(96, 23)
        Me.LookupLastNameBox.TabIndex = 62
        '
        'LookupFirstNameBox
        '
        Me.LookupFirstNameBox.Location = New System.Drawing.Point(32, 24)
        Me.LookupFirstNameBox.Name = "LookupFirstNameBox"
        Me.LookupFirstNameBox.Size = New System.Drawing.Size(96, 23)
        Me.LookupFirstNameBox.TabIndex = 61
        '
        'UltraGroupBox14
        '
        Me.UltraGroupBox14.Controls.Add(Me.MergeActivityButton)
        Me.UltraGroupBox14.Controls.Add(Me.ActivityPrintScreenButton)
        Me.UltraGroupBox14.Controls.Add(Me.TransIDLookupBox)
        Me.UltraGroupBox14.Controls.Add(Me.UltraLabel37)
        Me.UltraGroupBox14.Controls.Add(Me.ActivityNewNameButton)
        Me.UltraGroupBox14.Location = New System.Drawing.Point(656, 328)
        Me.UltraGroupBox14.Name = "UltraGroupBox14"
        Me.UltraGroupBox14.Size = New System.Drawing.Size(152, 176)
        Me.UltraGroupBox14.SupportThemes = False
        Me.UltraGroupBox14.TabIndex = 97
        '
        'MergeActivityButton
        '
        Appearance38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.MergeActivityButton.Appearance = Appearance38
        Me.MergeActivityButton.Location = New System.Drawing.Point(16, 104)
        Me.MergeActivityButton.Name = "MergeActivityButton"
        Me.MergeActivityButton.Size = New System.Drawing.Size(120, 24)
        Me.MergeActivityButton.TabIndex = 129
        Me.MergeActivityButton.Text = "&Merge This Activity"
        '
        'ActivityPrintScreenButton
        '
        Appearance39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ActivityPrintScreenButton.Appearance = Appearance39
        Me.ActivityPrintScreenButton.Location = New System.Drawing.Point(16, 128)
        Me.ActivityPrintScreenButton.Name = "ActivityPrintScreenButton"
        Me.ActivityPrintScreenButton.Size = New System.Drawing.Size(120, 24)
        Me.ActivityPrintScreenButton.TabIndex = 92
        Me.ActivityPrintScreenButton.Text = "&Print Screen"
        '
        'TransIDLookupBox
        '
        Appearance40.FontData.SizeInPoints = 10.0!
        Me.TransIDLookupBox.Appearance = Appearance40
        Me.TransIDLookupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransIDLookupBox.Location = New System.Drawing.Point(32, 32)
        Me.TransIDLookupBox.Name = "TransIDLookupBox"
        Me.TransIDLookupBox.Size = New System.Drawing.Size(86, 24)
        Me.TransIDLookupBox.TabIndex = 83
        '
        'UltraLabel37
        '
        Appearance30.ForeColor = System.Drawing.Color.Peru
        Me.UltraLabel37.Appearance = Appearance30
        Me.UltraLabel37.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel37.Location = New System.Drawing.Point(32, 16)
        Me.UltraLabel37.Name = "UltraLabel37"
        Me.UltraLabel37.Size = New System.Drawing.Size(96, 16)
        Me.UltraLabel37.TabIndex = 85
        Me.UltraLabel37.Text = "Activity Lookup"
        '
        'ActivityNewNameButton
        '
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.FontData.SizeInPoints = 10.0!
        Appearance31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ActivityNewNameButton.Appearance = Appearance31
        Me.ActivityNewNameButton.Location = New System.Drawing.Point(16, 64)
        Me.ActivityNewNameButton.Name = "ActivityNewNameButton"
        Me.ActivityNewNameButton.Size = New System.Drawing.Size(120, 32)
        Me.ActivityNewNameButton.TabIndex = 128
        Me.ActivityNewNameButton.Text = "Ne&w Name"
        '
        'ActivityGroupBox
        '
        Me.ActivityGroupBox.Controls.Add(Me.ParticipationCombo)
        Me.ActivityGroupBox.Controls.Add(Me.ActivityCombo)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel36)
        Me.ActivityGroupBox.Controls.Add(Me.AddNewButton2)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel35)
        Me.ActivityGroupBox.Controls.Add(Me.ActivityLookupCombo)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel33)
        Me.ActivityGroupBox.Controls.Add(Me.AccountNoBox)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel32)
        Me.ActivityGroupBox.Controls.Add(Me.CommentsBox)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel31)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel30)
        Me.ActivityGroupBox.Controls.Add(Me.PaymentInfoBox)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel29)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel27)
        Me.ActivityGroupBox.Controls.Add(Me.CountBox)
        Me.ActivityGroupBox.Controls.Add(Me.AddNewButton1)
        Me.ActivityGroupBox.Controls.Add(Me.ActivityNameDisplayBox)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel26)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel8)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel7)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel6)
        Me.ActivityGroupBox.Controls.Add(Me.ActivityNameIDBox)
        Me.ActivityGroupBox.Controls.Add(Me.BatchBox)
        Me.ActivityGroupBox.Controls.Add(Me.ActivityIDBox)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel5)
        Me.ActivityGroupBox.Controls.Add(Me.HoursBox)
        Me.ActivityGroupBox.Controls.Add(Me.AmountBox)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel4)
        Me.ActivityGroupBox.Controls.Add(Me.UltraLabel3)
        Me.ActivityGroupBox.Controls.Add(Me.ActivityDateCombo)
        Me.ActivityGroupBox.Location = New System.Drawing.Point(16, 48)
        Me.ActivityGroupBox.Name = "ActivityGroupBox"
        Me.ActivityGroupBox.Size = New System.Drawing.Size(392, 456)
        Me.ActivityGroupBox.SupportThemes = False
        Me.ActivityGroupBox.TabIndex = 0
        Me.ActivityGroupBox.Text = "Activity Information"
        '
        'ParticipationCombo
        '
        Me.ParticipationCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.ParticipationCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn8.Header.VisiblePosition = 0
        UltraGridColumn8.Hidden = True
        UltraGridColumn9.Header.Caption = "Participation"
        UltraGridColumn9.Header.Enabled = False
        UltraGridColumn9.Header.VisiblePosition = 1
        UltraGridColumn10.Header.VisiblePosition = 2
        UltraGridColumn10.Hidden = True
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
        Me.ParticipationCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.ParticipationCombo.DisplayMember = ""
        Me.ParticipationCombo.DropDownWidth = 264
        Me.ParticipationCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParticipationCombo.LimitToList = True
        Me.ParticipationCombo.Location = New System.Drawing.Point(112, 160)
        Me.ParticipationCombo.Name = "ParticipationCombo"
        Me.ParticipationCombo.Size = New System.Drawing.Size(264, 23)
        Me.ParticipationCombo.TabIndex = 10
        Me.ParticipationCombo.ValueMember = ""
        '
        'ActivityCombo
        '
        Me.ActivityCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.ActivityCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn11.Header.Enabled = False
        UltraGridColumn11.Header.VisiblePosition = 0
        UltraGridColumn11.Hidden = True
        UltraGridColumn11.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn11.Width = 66
        UltraGridColumn13.Header.Caption = "Activity"
        UltraGridColumn13.Header.Enabled = False
        UltraGridColumn13.Header.VisiblePosition = 1
        UltraGridColumn13.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn13.Width = 151
        UltraGridColumn14.Header.VisiblePosition = 2
        UltraGridColumn14.Hidden = True
        UltraGridBand5.Columns.AddRange(New Object() {UltraGridColumn11, UltraGridColumn13, UltraGridColumn14})
        Me.ActivityCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
        Me.ActivityCombo.DisplayMember = ""
        Me.ActivityCombo.DropDownWidth = 264
        Me.ActivityCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityCombo.LimitToList = True
        Me.ActivityCombo.Location = New System.Drawing.Point(112, 131)
        Me.ActivityCombo.Name = "ActivityCombo"
        Me.ActivityCombo.Size = New System.Drawing.Size(264, 23)
        Me.ActivityCombo.TabIndex = 8
        Me.ActivityCombo.ValueMember = ""
        '
        'UltraLabel36
        '
        Me.UltraLabel36.BackColor = System.Drawing.Color.Gray
        Me.UltraLabel36.Location = New System.Drawing.Point(16, 392)
        Me.UltraLabel36.Name = "UltraLabel36"
        Me.UltraLabel36.Size = New System.Drawing.Size(360, 2)
        Me.UltraLabel36.TabIndex = 127
        '
        'AddNewButton2
        '
        Appearance25.FontData.BoldAsString = "True"
        Appearance25.FontData.SizeInPoints = 10.0!
        Appearance25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.AddNewButton2.Appearance = Appearance25
        Me.AddNewButton2.Enabled = False
        Me.AddNewButton2.Location = New System.Drawing.Point(280, 360)
        Me.AddNewButton2.Name = "AddNewButton2"
        Me.AddNewButton2.Size = New System.Drawing.Size(96, 28)
        Me.AddNewButton2.TabIndex = 24
        Me.AddNewButton2.Text = "Save / New"
        '
        'UltraLabel35
        '
        Me.UltraLabel35.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel35.Location = New System.Drawing.Point(256, 400)
        Me.UltraLabel35.Name = "UltraLabel35"
        Me.UltraLabel35.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel35.TabIndex = 125
        Me.UltraLabel35.Text = "Lookup Flag"
        '
        'ActivityLookupCombo
        '
        Me.ActivityLookupCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem25.DataValue = "Y"
        ValueListItem25.DisplayText = "Y"
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        ValueListItem26.Appearance = Appearance27
        ValueListItem26.DataValue = "N"
        ValueListItem26.DisplayText = "N"
        Me.ActivityLookupCombo.Items.Add(ValueListItem25)
        Me.ActivityLookupCombo.Items.Add(ValueListItem26)
        Me.ActivityLookupCombo.LimitToList = True
        Me.ActivityLookupCombo.Location = New System.Drawing.Point(328, 400)
        Me.ActivityLookupCombo.Name = "ActivityLookupCombo"
        Me.ActivityLookupCombo.Size = New System.Drawing.Size(48, 23)
        Me.ActivityLookupCombo.TabIndex = 28
        '
        'UltraLabel33
        '
        Me.UltraLabel33.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel33.Location = New System.Drawing.Point(8, 400)
        Me.UltraLabel33.Name = "UltraLabel33"
        Me.UltraLabel33.Size = New System.Drawing.Size(80, 16)
        Me.UltraLabel33.TabIndex = 121
        Me.UltraLabel33.Text = "Account No"
        '
        'AccountNoBox
        '
        Appearance26.FontData.SizeInPoints = 10.0!
        Me.AccountNoBox.Appearance = Appearance26
        Me.AccountNoBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountNoBox.Location = New System.Drawing.Point(104, 400)
        Me.AccountNoBox.MaxLength = 10
        Me.AccountNoBox.Name = "AccountNoBox"
        Me.AccountNoBox.Size = New System.Drawing.Size(112, 24)
        Me.AccountNoBox.TabIndex = 26
        '
        'UltraLabel32
        '
        Me.UltraLabel32.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel32.Location = New System.Drawing.Point(8, 312)
        Me.UltraLabel32.Name = "UltraLabel32"
        Me.UltraLabel32.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel32.TabIndex = 119
        Me.UltraLabel32.Text = "Comments"
        '
        'CommentsBox
        '
        Appearance28.FontData.SizeInPoints = 10.0!
        Me.CommentsBox.Appearance = Appearance28
        Me.CommentsBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentsBox.Location = New System.Drawing.Point(112, 312)
        Me.CommentsBox.MaxLength = 255
        Me.CommentsBox.Multiline = True
        Me.CommentsBox.Name = "CommentsBox"
        Me.CommentsBox.Size = New System.Drawing.Size(264, 40)
        Me.CommentsBox.TabIndex = 22
        '
        'UltraLabel31
        '
        Me.UltraLabel31.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel31.Location = New System.Drawing.Point(8, 264)
        Me.UltraLabel31.Name = "UltraLabel31"
        Me.UltraLabel31.Size = New System.Drawing.Size(96, 16)
        Me.UltraLabel31.TabIndex = 117
        Me.UltraLabel31.Text = "Activity Info"
        '
        'UltraLabel30
        '
        Me.UltraLabel30.BackColor = System.Drawing.Color.Gray
        Me.UltraLabel30.Location = New System.Drawing.Point(16, 224)
        Me.UltraLabel30.Name = "UltraLabel30"
        Me.UltraLabel30.Size = New System.Drawing.Size(360, 2)
        Me.UltraLabel30.TabIndex = 116
        '
        'PaymentInfoBox
        '
        Appearance29.FontData.SizeInPoints = 10.0!
        Me.PaymentInfoBox.Appearance = Appearance29
        Me.PaymentInfoBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentInfoBox.Location = New System.Drawing.Point(112, 264)
        Me.PaymentInfoBox.MaxLength = 255
        Me.PaymentInfoBox.Multiline = True
        Me.PaymentInfoBox.Name = "PaymentInfoBox"
        Me.PaymentInfoBox.Size = New System.Drawing.Size(264, 40)
        Me.PaymentInfoBox.TabIndex = 20
        '
        'UltraLabel29
        '
        Me.UltraLabel29.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel29.Location = New System.Drawing.Point(195, 232)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(40, 16)
        Me.UltraLabel29.TabIndex = 114
        Me.UltraLabel29.Text = "Hours"
        '
        'UltraLabel27
        '
        Me.UltraLabel27.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel27.Location = New System.Drawing.Point(8, 232)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel27.TabIndex = 113
        Me.UltraLabel27.Text = "Count"
        '
        'CountBox
        '
        Appearance32.FontData.SizeInPoints = 10.0!
        Appearance32.TextHAlign = Infragistics.Win.HAlign.Right
        Me.CountBox.Appearance = Appearance32
        Me.CountBox.Location = New System.Drawing.Point(112, 232)
        Me.CountBox.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        Me.CountBox.MaskInput = "-nnn"
        Me.CountBox.MaxValue = 99999
        Me.CountBox.MinValue = -99999
        Me.CountBox.Name = "CountBox"
        Me.CountBox.Size = New System.Drawing.Size(70, 24)
        Me.CountBox.TabIndex = 16
        '
        'AddNewButton1
        '
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.FontData.SizeInPoints = 10.0!
        Appearance24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.AddNewButton1.Appearance = Appearance24
        Me.AddNewButton1.Enabled = False
        Me.AddNewButton1.Location = New System.Drawing.Point(280, 192)
        Me.AddNewButton1.Name = "AddNewButton1"
        Me.AddNewButton1.Size = New System.Drawing.Size(96, 28)
        Me.AddNewButton1.TabIndex = 14
        Me.AddNewButton1.Text = "&Save / New"
        '
        'ActivityNameDisplayBox
        '
        Appearance23.BackColor = System.Drawing.Color.AliceBlue
        Appearance23.FontData.SizeInPoints = 10.0!
        Me.ActivityNameDisplayBox.Appearance = Appearance23
        Appearance21.FontData.BoldAsString = "True"
        Appearance21.FontData.SizeInPoints = 10.0!
        EditorButton7.Appearance = Appearance21
        EditorButton7.Text = "->"
        Me.ActivityNameDisplayBox.ButtonsRight.Add(EditorButton7)
        Me.ActivityNameDisplayBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityNameDisplayBox.Location = New System.Drawing.Point(224, 104)
        Me.ActivityNameDisplayBox.Name = "ActivityNameDisplayBox"
        Me.ActivityNameDisplayBox.ReadOnly = True
        Me.ActivityNameDisplayBox.Size = New System.Drawing.Size(152, 24)
        Me.ActivityNameDisplayBox.TabIndex = 110
        Me.ActivityNameDisplayBox.TabStop = False
        '
        'UltraLabel26
        '
        Me.UltraLabel26.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel26.Location = New System.Drawing.Point(8, 192)
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel26.TabIndex = 109
        Me.UltraLabel26.Text = "Amount"
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(8, 160)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(88, 16)
        Me.UltraLabel8.TabIndex = 108
        Me.UltraLabel8.Text = "Participation"
        '
        'UltraLabel7
        '
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(8, 136)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel7.TabIndex = 106
        Me.UltraLabel7.Text = "Activity"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(8, 104)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(88, 16)
        Me.UltraLabel6.TabIndex = 104
        Me.UltraLabel6.Text = "ID (or Name)"
        '
        'ActivityNameIDBox
        '
        Appearance19.FontData.SizeInPoints = 10.0!
        Me.ActivityNameIDBox.Appearance = Appearance19
        Me.ActivityNameIDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityNameIDBox.Location = New System.Drawing.Point(112, 104)
        Me.ActivityNameIDBox.Name = "ActivityNameIDBox"
        Me.ActivityNameIDBox.Size = New System.Drawing.Size(112, 24)
        Me.ActivityNameIDBox.TabIndex = 6
        '
        'BatchBox
        '
        Appearance20.FontData.SizeInPoints = 10.0!
        Me.BatchBox.Appearance = Appearance20
        Me.BatchBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BatchBox.Location = New System.Drawing.Point(112, 51)
        Me.BatchBox.MaxLength = 50
        Me.BatchBox.Name = "BatchBox"
        Me.BatchBox.Size = New System.Drawing.Size(264, 24)
        Me.BatchBox.TabIndex = 2
        '
        'ActivityIDBox
        '
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.FontData.SizeInPoints = 10.0!
        Me.ActivityIDBox.Appearance = Appearance22
        Me.ActivityIDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityIDBox.Location = New System.Drawing.Point(112, 24)
        Me.ActivityIDBox.Name = "ActivityIDBox"
        Me.ActivityIDBox.ReadOnly = True
        Me.ActivityIDBox.Size = New System.Drawing.Size(112, 24)
        Me.ActivityIDBox.TabIndex = 1
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Location = New System.Drawing.Point(8, 32)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(88, 16)
        Me.UltraLabel5.TabIndex = 100
        Me.UltraLabel5.Text = "Activity ID"
        '
        'HoursBox
        '
        Appearance18.FontData.SizeInPoints = 10.0!
        Appearance18.TextHAlign = Infragistics.Win.HAlign.Right
        Me.HoursBox.Appearance = Appearance18
        Me.HoursBox.Location = New System.Drawing.Point(235, 232)
        Me.HoursBox.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        Me.HoursBox.MaxValue = 9999
        Me.HoursBox.MinValue = -9999
        Me.HoursBox.Name = "HoursBox"
        Me.HoursBox.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.HoursBox.Size = New System.Drawing.Size(72, 24)
        Me.HoursBox.TabIndex = 18
        '
        'AmountBox
        '
        Me.AmountBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountBox.FormatString = ""
        Me.AmountBox.Location = New System.Drawing.Point(112, 192)
        Me.AmountBox.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        Me.AmountBox.MaskInput = "{currency:-9.2}"
        Me.AmountBox.MaxValue = CType(999999999, Decimal)
        Me.AmountBox.MinValue = CType(-999999999, Decimal)
        Me.AmountBox.Name = "AmountBox"
        Me.AmountBox.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.AmountBox.Size = New System.Drawing.Size(123, 24)
        Me.AmountBox.TabIndex = 12
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(8, 80)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(104, 16)
        Me.UltraLabel4.TabIndex = 53
        Me.UltraLabel4.Text = "Activity Date"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Location = New System.Drawing.Point(8, 56)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(104, 16)
        Me.UltraLabel3.TabIndex = 21
        Me.UltraLabel3.Text = "Batch ID"
        '
        'ActivityRecordNavigator
        '
        Me.ActivityRecordNavigator.Count = 0
        Me.ActivityRecordNavigator.Index = 0
        Me.ActivityRecordNavigator.Location = New System.Drawing.Point(96, 512)
        Me.ActivityRecordNavigator.Name = "ActivityRecordNavigator"
        Me.ActivityRecordNavigator.Size = New System.Drawing.Size(224, 24)
        Me.ActivityRecordNavigator.TabIndex = 99
        '
        'UltraGroupBox20
        '
        Me.UltraGroupBox20.Controls.Add(Me.LastNameIDBox)
        Me.UltraGroupBox20.Controls.Add(Me.UltraLabel38)
        Me.UltraGroupBox20.Controls.Add(Me.LastBatchIDBox)
        Me.UltraGroupBox20.Controls.Add(Me.UltraLabel34)
        Me.UltraGroupBox20.Location = New System.Drawing.Point(416, 328)
        Me.UltraGroupBox20.Name = "UltraGroupBox20"
        Me.UltraGroupBox20.Size = New System.Drawing.Size(240, 176)
        Me.UltraGroupBox20.SupportThemes = False
        Me.UltraGroupBox20.TabIndex = 129
        Me.UltraGroupBox20.Text = "Batch Information"
        '
    End Sub

#End Region

End Class
