Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab30 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab31 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab32 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab33 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab13 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab34 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab16 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab17 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab18 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab19 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab20 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab22 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab23 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab24 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("NameID")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FirstName")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LastName")
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Appearance121.FontData.SizeInPoints = 10.0!
        Me.LastNameIDBox.Appearance = Appearance121
        Me.LastNameIDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastNameIDBox.Location = New System.Drawing.Point(64, 24)
        Me.LastNameIDBox.Name = "LastNameIDBox"
        Me.LastNameIDBox.Size = New System.Drawing.Size(80, 24)
        Me.LastNameIDBox.TabIndex = 131
        Me.UltraLabel38.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel38.Location = New System.Drawing.Point(8, 56)
        Me.UltraLabel38.Name = "UltraLabel38"
        Me.UltraLabel38.Size = New System.Drawing.Size(48, 32)
        Me.UltraLabel38.TabIndex = 130
        Me.UltraLabel38.Text = "Last" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Batch"
        Appearance130.FontData.SizeInPoints = 10.0!
        Me.LastBatchIDBox.Appearance = Appearance130
        Me.LastBatchIDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastBatchIDBox.Location = New System.Drawing.Point(64, 56)
        Me.LastBatchIDBox.Name = "LastBatchIDBox"
        Me.LastBatchIDBox.Size = New System.Drawing.Size(168, 24)
        Me.LastBatchIDBox.TabIndex = 132
        Me.UltraLabel34.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel34.Location = New System.Drawing.Point(8, 24)
        Me.UltraLabel34.Name = "UltraLabel34"
        Me.UltraLabel34.Size = New System.Drawing.Size(56, 32)
        Me.UltraLabel34.TabIndex = 128
        Me.UltraLabel34.Text = "Last" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name ID"
        Me.UltraTabPageControl4.AutoScroll = True
        Me.UltraTabPageControl4.Controls.Add(Me.SetupTabControl)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(820, 584)
        '
        'SetupTabControl
        '
        Me.SetupTabControl.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl5)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl7)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl8)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl12)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl13)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl9)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl24)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl26)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl27)
        Me.SetupTabControl.Controls.Add(Me.UltraTabPageControl28)
        Me.SetupTabControl.Location = New System.Drawing.Point(16, 16)
        Me.SetupTabControl.Name = "SetupTabControl"
        Me.SetupTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.SetupTabControl.Size = New System.Drawing.Size(800, 536)
        Me.SetupTabControl.TabIndex = 0
        Me.SetupTabControl.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixed
        Appearance140.BackColor = System.Drawing.Color.PaleTurquoise
        Appearance140.BackColor2 = System.Drawing.Color.MediumTurquoise
        Appearance140.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance140.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.SetupTabControl.TabListButtonAppearance = Appearance140
        Me.SetupTabControl.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        UltraTab30.Key = "Preferences"
        UltraTab30.TabPage = Me.UltraTabPageControl9
        UltraTab30.Text = "My Settings"
        UltraTab31.Key = "ActivityTypes"
        UltraTab31.TabPage = Me.UltraTabPageControl24
        UltraTab31.Text = "Activity Types"
        UltraTab32.Key = "Accounts"
        UltraTab32.TabPage = Me.UltraTabPageControl8
        UltraTab32.Text = "Accounts"
        UltraTab33.Key = "Activity"
        UltraTab33.TabPage = Me.UltraTabPageControl5
        UltraTab33.Text = "Activity"
        UltraTab1.Key = "Participation"
        UltraTab1.TabPage = Me.UltraTabPageControl7
        UltraTab1.Text = "Participation"
        UltraTab2.Key = "Relationships"
        UltraTab2.TabPage = Me.UltraTabPageControl26
        UltraTab2.Text = "Relationships"
        UltraTab5.Key = "Users"
        UltraTab5.TabPage = Me.UltraTabPageControl13
        UltraTab5.Text = "Users"
        UltraTab3.Key = "Membership"
        UltraTab3.TabPage = Me.UltraTabPageControl28
        UltraTab3.Text = "Membership"
        UltraTab6.Key = "Database"
        UltraTab6.TabPage = Me.UltraTabPageControl12
        UltraTab6.Text = "Database"
        UltraTab4.Key = "License"
        UltraTab4.TabPage = Me.UltraTabPageControl27
        UltraTab4.Text = "License"
        Me.SetupTabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab30, UltraTab31, UltraTab32, UltraTab33, UltraTab1, UltraTab2, UltraTab5, UltraTab3, UltraTab6, UltraTab4})
        Me.SetupTabControl.TabSize = New System.Drawing.Size(26, 90)
        Me.SetupTabControl.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        Me.SetupTabControl.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(704, 532)
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.AutoScroll = True
        Me.UltraTabPageControl3.Controls.Add(Me.HelpTabControl)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(820, 584)
        '
        'HelpTabControl
        '
        Me.HelpTabControl.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl10)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl11)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl14)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl15)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl16)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl17)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl19)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl25)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl29)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl2)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl6)
        Me.HelpTabControl.Controls.Add(Me.UltraTabPageControl30)
        Me.HelpTabControl.Location = New System.Drawing.Point(16, 16)
        Me.HelpTabControl.Name = "HelpTabControl"
        Me.HelpTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.HelpTabControl.Size = New System.Drawing.Size(661, 536)
        Me.HelpTabControl.TabIndex = 1
        Me.HelpTabControl.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixed
        Appearance141.BackColor = System.Drawing.Color.PaleTurquoise
        Appearance141.BackColor2 = System.Drawing.Color.MediumTurquoise
        Appearance141.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance141.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.HelpTabControl.TabListButtonAppearance = Appearance141
        Me.HelpTabControl.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        UltraTab12.Key = "Welcome"
        UltraTab12.TabPage = Me.UltraTabPageControl10
        UltraTab12.Text = "Welcome"
        UltraTab13.Key = "StartHere"
        UltraTab13.TabPage = Me.UltraTabPageControl29
        UltraTab13.Text = "Start Here"
        UltraTab14.Key = "Lookup"
        UltraTab14.TabPage = Me.UltraTabPageControl17
        UltraTab14.Text = "Lookup"
        UltraTab34.Key = "Export"
        UltraTab34.TabPage = Me.UltraTabPageControl30
        UltraTab34.Text = "Export"
        UltraTab16.Key = "Merge"
        UltraTab16.TabPage = Me.UltraTabPageControl2
        UltraTab16.Text = "Merge"
        UltraTab7.Key = "Email"
        UltraTab7.TabPage = Me.UltraTabPageControl6
        UltraTab7.Text = "Email"
        UltraTab15.Key = "Names"
        UltraTab15.TabPage = Me.UltraTabPageControl11
        UltraTab15.Text = "Names"
        UltraTab8.Key = "Activity"
        UltraTab8.TabPage = Me.UltraTabPageControl14
        UltraTab8.Text = "Activity"
        UltraTab9.Key = "Setup"
        UltraTab9.TabPage = Me.UltraTabPageControl16
        UltraTab9.Text = "Setup"
        UltraTab10.Key = "Membership"
        UltraTab10.TabPage = Me.UltraTabPageControl15
        UltraTab10.Text = "Membership"
        UltraTab17.Key = "License"
        UltraTab17.TabPage = Me.UltraTabPageControl19
        UltraTab17.Text = "License"
        UltraTab11.Key = "About"
        UltraTab11.TabPage = Me.UltraTabPageControl25
        UltraTab11.Text = "About"
        Me.HelpTabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab12, UltraTab13, UltraTab14, UltraTab34, UltraTab16, UltraTab7, UltraTab15, UltraTab8, UltraTab9, UltraTab10, UltraTab17, UltraTab11})
        Me.HelpTabControl.TabSize = New System.Drawing.Size(26, 90)
        Me.HelpTabControl.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        Me.HelpTabControl.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(565, 532)
        '
        'DatabaseOpenLabel
        '
        Me.DatabaseOpenLabel.BackColor = System.Drawing.Color.Transparent
        Me.DatabaseOpenLabel.Location = New System.Drawing.Point(752, 568)
        Me.DatabaseOpenLabel.Name = "DatabaseOpenLabel"
        Me.DatabaseOpenLabel.Size = New System.Drawing.Size(2, 2)
        Me.DatabaseOpenLabel.TabIndex = 111
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(48, 96)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(144, 16)
        Me.Label44.TabIndex = 138
        Me.Label44.Text = "Compact the database"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(48, 64)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(168, 16)
        Me.Label42.TabIndex = 136
        Me.Label42.Text = "Import names from template"
        '
        'ImportNamesButton
        '
        Appearance142.FontData.BoldAsString = "True"
        Appearance142.FontData.SizeInPoints = 10.0!
        Appearance142.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ImportNamesButton.Appearance = Appearance142
        Me.ImportNamesButton.Location = New System.Drawing.Point(8, 72)
        Me.ImportNamesButton.Name = "ImportNamesButton"
        Me.ImportNamesButton.Size = New System.Drawing.Size(36, 24)
        Me.ImportNamesButton.TabIndex = 135
        Me.ImportNamesButton.Text = "Go"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(48, 48)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(168, 16)
        Me.Label41.TabIndex = 134
        Me.Label41.Text = "Blank template for name import"
        '
        'BlankTemplateButton
        '
        Appearance143.FontData.BoldAsString = "True"
        Appearance143.FontData.SizeInPoints = 10.0!
        Appearance143.ForeColor = System.Drawing.Color.DodgerBlue
        Me.BlankTemplateButton.Appearance = Appearance143
        Me.BlankTemplateButton.Location = New System.Drawing.Point(8, 48)
        Me.BlankTemplateButton.Name = "BlankTemplateButton"
        Me.BlankTemplateButton.Size = New System.Drawing.Size(36, 24)
        Me.BlankTemplateButton.TabIndex = 133
        Me.BlankTemplateButton.Text = "Go"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(48, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(168, 16)
        Me.Label40.TabIndex = 132
        Me.Label40.Text = "Create new MARS database"
        '
        'CreateNewDatabaseButton
        '
        Appearance144.FontData.BoldAsString = "True"
        Appearance144.FontData.SizeInPoints = 10.0!
        Appearance144.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CreateNewDatabaseButton.Appearance = Appearance144
        Me.CreateNewDatabaseButton.Location = New System.Drawing.Point(8, 24)
        Me.CreateNewDatabaseButton.Name = "CreateNewDatabaseButton"
        Me.CreateNewDatabaseButton.Size = New System.Drawing.Size(36, 24)
        Me.CreateNewDatabaseButton.TabIndex = 131
        Me.CreateNewDatabaseButton.Text = "Go"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(48, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(144, 16)
        Me.Label27.TabIndex = 130
        Me.Label27.Text = "Export Error Log"
        '
        'MainTabControl
        '
        Me.MainTabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.MainTabControl.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.MainTabControl.Controls.Add(Me.UltraTabPageControl1)
        Me.MainTabControl.Controls.Add(Me.ActivityTabPageControl)
        Me.MainTabControl.Controls.Add(Me.UltraTabPageControl4)
        Me.MainTabControl.Controls.Add(Me.NameTabPageControl)
        Me.MainTabControl.Controls.Add(Me.UltraTabPageControl3)
        Me.MainTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControl.InterTabSpacing = New Infragistics.Win.DefaultableInteger(1)
        Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
        Me.MainTabControl.MaxTabWidth = 100
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.DatabaseOpenLabel})
        Me.MainTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.MainTabControl.Size = New System.Drawing.Size(824, 616)
        Me.MainTabControl.SpaceAfterTabs = New Infragistics.Win.DefaultableInteger(15)
        Me.MainTabControl.SpaceBeforeTabs = New Infragistics.Win.DefaultableInteger(10)
        Appearance145.FontData.SizeInPoints = 10.0!
        Me.MainTabControl.TabHeaderAreaAppearance = Appearance145
        Me.MainTabControl.TabIndex = 0
        Me.MainTabControl.TabPadding = New System.Drawing.Size(5, 2)
        UltraTab20.FixedWidth = 70
        UltraTab20.Key = "Lookup"
        UltraTab20.TabPage = Me.UltraTabPageControl1
        UltraTab20.Text = "&Lookup"
        UltraTab21.FixedWidth = 70
        UltraTab21.Key = "Name"
        UltraTab21.TabPage = Me.NameTabPageControl
        UltraTab21.Text = "&Name"
        UltraTab22.FixedWidth = 70
        UltraTab22.Key = "Activity"
        UltraTab22.TabPage = Me.ActivityTabPageControl
        UltraTab22.Text = "Act&ivity"
        UltraTab23.FixedWidth = 70
        UltraTab23.Key = "Setup"
        UltraTab23.TabPage = Me.UltraTabPageControl4
        UltraTab23.Text = "Set&up"
        UltraTab24.FixedWidth = 70
        UltraTab24.Key = "Help"
        UltraTab24.TabPage = Me.UltraTabPageControl3
        UltraTab24.Text = "&Help"
        Me.MainTabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab20, UltraTab21, UltraTab22, UltraTab23, UltraTab24})
        Me.MainTabControl.TabSize = New System.Drawing.Size(100, 26)
        Me.MainTabControl.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.DatabaseOpenLabel)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(820, 584)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3})
        '
        'UltraGridPrintDocument1
        '
        Appearance88.FontData.BoldAsString = "True"
        Appearance88.FontData.SizeInPoints = 14.0!
        Me.UltraGridPrintDocument1.Header.Appearance = Appearance88
        Me.UltraGridPrintDocument1.Page.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(3, 3)
        Me.AutoScrollMinSize = New System.Drawing.Size(300, 200)
        Me.ClientSize = New System.Drawing.Size(832, 622)
        Me.Controls.Add(Me.MainTabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Membership & Activity Records Database"
        CType(Me.LogActivityDateCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityCategoryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityParticipationCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationshipSelectCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityTypeCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityDateCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipProcessCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordTextbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl20.ResumeLayout(False)
        CType(Me.NameActivityGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl22.ResumeLayout(False)
        CType(Me.NameAssociateGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl21.ResumeLayout(False)
        CType(Me.NameNoteGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl23.ResumeLayout(False)
        Me.UltraTabPageControl23.PerformLayout()
        CType(Me.ImportBatchBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameDateField2Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameDateField1Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextField2Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextField1Box, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl9.ResumeLayout(False)
        Me.UltraTabPageControl9.PerformLayout()
        CType(Me.UltraGroupBox25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox25.ResumeLayout(False)
        Me.UltraGroupBox25.PerformLayout()
        CType(Me.MyEmailAddressBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailPasswordBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SMTPServerBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailAccountNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MergeDirectoryBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl24.ResumeLayout(False)
        Me.UltraTabPageControl24.PerformLayout()
        CType(Me.SetupActivityTypeOnlyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl8.ResumeLayout(False)
        Me.UltraTabPageControl8.PerformLayout()
        CType(Me.AccountGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.SetupActivityOnlyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.UltraTabPageControl7.PerformLayout()
        CType(Me.ParticipationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl26.ResumeLayout(False)
        Me.UltraTabPageControl26.PerformLayout()
        CType(Me.RelationshipGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl13.ResumeLayout(False)
        Me.UltraTabPageControl13.PerformLayout()
        CType(Me.UserGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl28.ResumeLayout(False)
        CType(Me.UltraGroupBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox18.ResumeLayout(False)
        Me.UltraGroupBox18.PerformLayout()
        CType(Me.ExpireMembersDayDelayBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenewalStartsOnDayOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipEndsOnDayBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipEndsTypeOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipStartsTypeOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipPeriodNumberBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipStartsOnDayBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl12.ResumeLayout(False)
        CType(Me.DatabaseTaskGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatabaseTaskGroupBox.ResumeLayout(False)
        Me.DatabaseTaskGroupBox.PerformLayout()
        CType(Me.DatabaseTaskCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox17.ResumeLayout(False)
        Me.UltraGroupBox17.PerformLayout()
        CType(Me.DateField2Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateField1Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextField2Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextField1Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrganizationBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InformalSalutationOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl27.ResumeLayout(False)
        CType(Me.UltraGroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox13.ResumeLayout(False)
        Me.UltraGroupBox13.PerformLayout()
        CType(Me.LicenseNumberBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseeBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        Me.UltraTabPageControl29.ResumeLayout(False)
        Me.UltraTabPageControl17.ResumeLayout(False)
        Me.UltraTabPageControl30.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl11.ResumeLayout(False)
        Me.UltraTabPageControl14.ResumeLayout(False)
        Me.UltraTabPageControl16.ResumeLayout(False)
        Me.UltraTabPageControl15.ResumeLayout(False)
        Me.UltraTabPageControl19.ResumeLayout(False)
        Me.UltraTabPageControl25.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox23.ResumeLayout(False)
        CType(Me.MembershipOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox19.ResumeLayout(False)
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox12.ResumeLayout(False)
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox10.ResumeLayout(False)
        Me.UltraGroupBox10.PerformLayout()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraGroupBox9.PerformLayout()
        CType(Me.LabelNumberBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportFieldsOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.ReportCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.AmountTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtherActivityLookupCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtherActivityLookupBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransactionDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransactionDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox22.ResumeLayout(False)
        CType(Me.LookupFlagOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraGroupBox6.PerformLayout()
        CType(Me.ExpirationDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpirationDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JoinDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JoinDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipDateTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        CType(Me.UltraGroupBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox24.ResumeLayout(False)
        CType(Me.SortOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.LookupNameTypeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtherLookupCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupZipFromBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupZipToBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtherLookupBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupCompanyBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupCityBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupStateBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainLookupLastNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainLookupFirstNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoTransactionDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox21.ResumeLayout(False)
        CType(Me.NameStatusOptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NameTabPageControl.ResumeLayout(False)
        Me.NameTabPageControl.PerformLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox16.ResumeLayout(False)
        Me.UltraGroupBox16.PerformLayout()
        CType(Me.TransferToBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEditedBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateCreatedBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.NameIDBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NameTabControl.ResumeLayout(False)
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox11.ResumeLayout(False)
        Me.UltraGroupBox11.PerformLayout()
        CType(Me.NameLabelNumberBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuickLookupBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactGroupBox.ResumeLayout(False)
        Me.ContactGroupBox.PerformLayout()
        CType(Me.NameTypeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationshipCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MasterNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MasterIDBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameStatusCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WorkPhoneBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HomePhoneBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AltEmailBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainEmailBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZipBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CityBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompanyBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormalBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InformalBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HonorificBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MembershipGroupBox.ResumeLayout(False)
        Me.MembershipGroupBox.PerformLayout()
        CType(Me.MemberCategoryCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpirationDateCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipDateCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JoinDateCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MembershipStatusCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActivityTabPageControl.ResumeLayout(False)
        CType(Me.UltraGroupBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox15.ResumeLayout(False)
        Me.UltraGroupBox15.PerformLayout()
        CType(Me.NameLookupGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupLastNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookupFirstNameBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox14.ResumeLayout(False)
        Me.UltraGroupBox14.PerformLayout()
        CType(Me.TransIDLookupBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActivityGroupBox.ResumeLayout(False)
        Me.ActivityGroupBox.PerformLayout()
        CType(Me.ParticipationCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityLookupCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountNoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommentsBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentInfoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityNameDisplayBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityNameIDBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BatchBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityIDBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HoursBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox20.ResumeLayout(False)
        Me.UltraGroupBox20.PerformLayout()
        CType(Me.LastNameIDBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastBatchIDBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.SetupTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SetupTabControl.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.HelpTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HelpTabControl.ResumeLayout(False)
        CType(Me.MainTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
