#Region " Imports "

Imports System.Data.OleDb
Imports MARS.clsMarsUI
Imports MARS.clsMarsScheduler
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Data.SqlClient


#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand9 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Relationships", -1)
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Relationship")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EditorButton7 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand10 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Category", -1)
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Category")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CatDescription")
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton5 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton6 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        '
        'UltraGroupBox11
        '
        Me.UltraGroupBox11.TabIndex = 83
        '
        'NameLabelNumberBox
        '
        Appearance72.FontData.SizeInPoints = 10.0!
        Me.NameLabelNumberBox.Appearance = Appearance72
        Me.NameLabelNumberBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabelNumberBox.Location = New System.Drawing.Point(64, 168)
        Me.NameLabelNumberBox.Name = "NameLabelNumberBox"
        Me.NameLabelNumberBox.Size = New System.Drawing.Size(32, 24)
        Me.NameLabelNumberBox.TabIndex = 96
        Me.NameLabelNumberBox.Tag = ""
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(24, 176)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(48, 16)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "Label #"
        '
        'MergeNameButton
        '
        Appearance68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.MergeNameButton.Appearance = Appearance68
        Me.MergeNameButton.Location = New System.Drawing.Point(8, 144)
        Me.MergeNameButton.Name = "MergeNameButton"
        Me.MergeNameButton.Size = New System.Drawing.Size(112, 24)
        Me.MergeNameButton.TabIndex = 93
        Me.MergeNameButton.Text = "&Merge This Name"
        '
        'NameReportButton
        '
        Appearance62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.NameReportButton.Appearance = Appearance62
        Me.NameReportButton.Location = New System.Drawing.Point(8, 120)
        Me.NameReportButton.Name = "NameReportButton"
        Me.NameReportButton.Size = New System.Drawing.Size(112, 24)
        Me.NameReportButton.TabIndex = 92
        Me.NameReportButton.Text = "Name &Report"
        '
        'NamePrintScreenButton
        '
        Appearance142.ForeColor = System.Drawing.Color.DodgerBlue
        Me.NamePrintScreenButton.Appearance = Appearance142
        Me.NamePrintScreenButton.Location = New System.Drawing.Point(8, 96)
        Me.NamePrintScreenButton.Name = "NamePrintScreenButton"
        Me.NamePrintScreenButton.Size = New System.Drawing.Size(112, 24)
        Me.NamePrintScreenButton.TabIndex = 91
        Me.NamePrintScreenButton.Text = "&Print Screen"
        '
        'QuickLookupBox
        '
        Appearance141.FontData.SizeInPoints = 10.0!
        Me.QuickLookupBox.Appearance = Appearance141
        Me.QuickLookupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickLookupBox.Location = New System.Drawing.Point(8, 24)
        Me.QuickLookupBox.Name = "QuickLookupBox"
        Me.QuickLookupBox.Size = New System.Drawing.Size(112, 24)
        Me.QuickLookupBox.TabIndex = 83
        '
        'UltraLabel2
        '
        Appearance140.ForeColor = System.Drawing.Color.Peru
        Me.UltraLabel2.Appearance = Appearance140
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(16, 8)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(96, 16)
        Me.UltraLabel2.TabIndex = 85
        Me.UltraLabel2.Text = "Name ID Lookup"
        '
        'NewNameButton
        '
        Appearance139.FontData.BoldAsString = "True"
        Appearance139.FontData.SizeInPoints = 12.0!
        Appearance139.ForeColor = System.Drawing.Color.DodgerBlue
        Me.NewNameButton.Appearance = Appearance139
        Me.NewNameButton.Location = New System.Drawing.Point(8, 56)
        Me.NewNameButton.Name = "NewNameButton"
        Me.NewNameButton.Size = New System.Drawing.Size(112, 32)
        Me.NewNameButton.TabIndex = 84
        Me.NewNameButton.Text = "Ne&w Name"
        '
        'UltraNumericEditor1
        '
        Appearance160.TextHAlign = Infragistics.Win.HAlign.Right
        Me.UltraNumericEditor1.Appearance = Appearance160
        Me.UltraNumericEditor1.Location = New System.Drawing.Point(16, 544)
        Me.UltraNumericEditor1.Name = "UltraNumericEditor1"
        Me.UltraNumericEditor1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UltraNumericEditor1.Size = New System.Drawing.Size(40, 23)
        Me.UltraNumericEditor1.TabIndex = 80
        Me.UltraNumericEditor1.Visible = False
        '
        'ContactGroupBox
        '
        Me.ContactGroupBox.Controls.Add(Me.NameTypeBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel58)
        Me.ContactGroupBox.Controls.Add(Me.TitleBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel52)
        Me.ContactGroupBox.Controls.Add(Me.RelationshipCombo)
        Me.ContactGroupBox.Controls.Add(Me.MasterNameBox)
        Me.ContactGroupBox.Controls.Add(Me.MasterIDBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel28)
        Me.ContactGroupBox.Controls.Add(Me.AltEmailButton)
        Me.ContactGroupBox.Controls.Add(Me.EmailButton)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel41)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel40)
        Me.ContactGroupBox.Controls.Add(Me.CopyButton)
        Me.ContactGroupBox.Controls.Add(Me.NameStatusCombo)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel1)
        Me.ContactGroupBox.Controls.Add(Me.WorkPhoneBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel25)
        Me.ContactGroupBox.Controls.Add(Me.HomePhoneBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel24)
        Me.ContactGroupBox.Controls.Add(Me.AltEmailBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel23)
        Me.ContactGroupBox.Controls.Add(Me.MainEmailBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel22)
        Me.ContactGroupBox.Controls.Add(Me.CountryBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel21)
        Me.ContactGroupBox.Controls.Add(Me.ZipBox)
        Me.ContactGroupBox.Controls.Add(Me.StateBox)
        Me.ContactGroupBox.Controls.Add(Me.CityBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel20)
        Me.ContactGroupBox.Controls.Add(Me.AddressBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel19)
        Me.ContactGroupBox.Controls.Add(Me.CompanyBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel18)
        Me.ContactGroupBox.Controls.Add(Me.FormalBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel17)
        Me.ContactGroupBox.Controls.Add(Me.InformalBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel16)
        Me.ContactGroupBox.Controls.Add(Me.LastNameBox)
        Me.ContactGroupBox.Controls.Add(Me.FirstNameBox)
        Me.ContactGroupBox.Controls.Add(Me.HonorificBox)
        Me.ContactGroupBox.Controls.Add(Me.UltraLabel15)
        Me.ContactGroupBox.Location = New System.Drawing.Point(200, 16)
        Me.ContactGroupBox.Name = "ContactGroupBox"
        Me.ContactGroupBox.Size = New System.Drawing.Size(616, 208)
        Me.ContactGroupBox.SupportThemes = False
        Me.ContactGroupBox.TabIndex = 46
        Me.ContactGroupBox.Text = "Contact Information"
        '
        'NameTypeBox
        '
        Appearance161.FontData.SizeInPoints = 10.0!
        Me.NameTypeBox.Appearance = Appearance161
        Me.NameTypeBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTypeBox.Location = New System.Drawing.Point(328, 32)
        Me.NameTypeBox.MaxLength = 10
        Me.NameTypeBox.Name = "NameTypeBox"
        Me.NameTypeBox.Size = New System.Drawing.Size(64, 24)
        Me.NameTypeBox.TabIndex = 19
        '
        'UltraLabel58
        '
        Me.UltraLabel58.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel58.Location = New System.Drawing.Point(328, 16)
        Me.UltraLabel58.Name = "UltraLabel58"
        Me.UltraLabel58.Size = New System.Drawing.Size(60, 16)
        Me.UltraLabel58.TabIndex = 115
        Me.UltraLabel58.Text = "Type"
        '
        'TitleBox
        '
        Appearance162.FontData.SizeInPoints = 10.0!
        Me.TitleBox.Appearance = Appearance162
        Me.TitleBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleBox.Location = New System.Drawing.Point(408, 32)
        Me.TitleBox.MaxLength = 100
        Me.TitleBox.Name = "TitleBox"
        Me.TitleBox.Size = New System.Drawing.Size(200, 24)
        Me.TitleBox.TabIndex = 36
        '
        'UltraLabel52
        '
        Me.UltraLabel52.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel52.Location = New System.Drawing.Point(408, 16)
        Me.UltraLabel52.Name = "UltraLabel52"
        Me.UltraLabel52.Size = New System.Drawing.Size(80, 16)
        Me.UltraLabel52.TabIndex = 113
        Me.UltraLabel52.Text = "Title"
        '
        'RelationshipCombo
        '
        Me.RelationshipCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.RelationshipCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn17.Header.VisiblePosition = 0
        UltraGridColumn18.Header.VisiblePosition = 1
        UltraGridColumn18.Hidden = True
        UltraGridBand9.Columns.AddRange(New Object() {UltraGridColumn17, UltraGridColumn18})
        Me.RelationshipCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand9)
        Me.RelationshipCombo.DisplayMember = ""
        Me.RelationshipCombo.DropDownWidth = 112
        Me.RelationshipCombo.LimitToList = True
        Me.RelationshipCombo.Location = New System.Drawing.Point(496, 152)
        Me.RelationshipCombo.Name = "RelationshipCombo"
        Me.RelationshipCombo.Size = New System.Drawing.Size(112, 23)
        Me.RelationshipCombo.TabIndex = 48
        Me.RelationshipCombo.ValueMember = ""
        '
        'MasterNameBox
        '
        Appearance77.BackColor = System.Drawing.Color.AliceBlue
        Appearance77.FontData.SizeInPoints = 10.0!
        Me.MasterNameBox.Appearance = Appearance77
        Appearance69.FontData.BoldAsString = "True"
        Appearance69.FontData.SizeInPoints = 10.0!
        EditorButton7.Appearance = Appearance69
        EditorButton7.Text = "->"
        Me.MasterNameBox.ButtonsRight.Add(EditorButton7)
        Me.MasterNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MasterNameBox.Location = New System.Drawing.Point(408, 176)
        Me.MasterNameBox.Name = "MasterNameBox"
        Me.MasterNameBox.ReadOnly = True
        Me.MasterNameBox.Size = New System.Drawing.Size(200, 24)
        Me.MasterNameBox.TabIndex = 111
        '
        'MasterIDBox
        '
        Appearance70.FontData.SizeInPoints = 10.0!
        Me.MasterIDBox.Appearance = Appearance70
        Me.MasterIDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MasterIDBox.Location = New System.Drawing.Point(408, 152)
        Me.MasterIDBox.Name = "MasterIDBox"
        Me.MasterIDBox.Size = New System.Drawing.Size(88, 24)
        Me.MasterIDBox.TabIndex = 46
        '
        'UltraLabel28
        '
        Me.UltraLabel28.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel28.Location = New System.Drawing.Point(328, 152)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(72, 40)
        Me.UltraLabel28.TabIndex = 88
        Me.UltraLabel28.Text = "Primary ID  && Relation"
        '
        'AltEmailButton
        '
        Me.AltEmailButton.Image = CType(resources.GetObject("AltEmailButton.Image"), System.Drawing.Image)
        Me.AltEmailButton.Location = New System.Drawing.Point(579, 83)
        Me.AltEmailButton.Name = "AltEmailButton"
        Me.AltEmailButton.Size = New System.Drawing.Size(29, 20)
        Me.AltEmailButton.TabIndex = 87
        '
        'EmailButton
        '
        Me.EmailButton.Image = CType(resources.GetObject("EmailButton.Image"), System.Drawing.Image)
        Me.EmailButton.Location = New System.Drawing.Point(578, 58)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(30, 20)
        Me.EmailButton.TabIndex = 86
        '
        'UltraLabel41
        '
        Me.UltraLabel41.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel41.Location = New System.Drawing.Point(216, 16)
        Me.UltraLabel41.Name = "UltraLabel41"
        Me.UltraLabel41.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel41.TabIndex = 85
        Me.UltraLabel41.Text = "Last Name"
        '
        'UltraLabel40
        '
        Me.UltraLabel40.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel40.Location = New System.Drawing.Point(144, 16)
        Me.UltraLabel40.Name = "UltraLabel40"
        Me.UltraLabel40.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel40.TabIndex = 84
        Me.UltraLabel40.Text = "First Name"
        '
        'CopyButton
        '
        Appearance71.FontData.BoldAsString = "False"
        Appearance71.FontData.SizeInPoints = 9.0!
        Appearance71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CopyButton.Appearance = Appearance71
        Me.CopyButton.Location = New System.Drawing.Point(211, 177)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(112, 24)
        Me.CopyButton.TabIndex = 83
        Me.CopyButton.Text = "Copy to clipboard"
        '
        'NameStatusCombo
        '
        Appearance73.FontData.SizeInPoints = 10.0!
        Me.NameStatusCombo.Appearance = Appearance73
        Me.NameStatusCombo.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.NameStatusCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance74.ForeColor = System.Drawing.Color.Black
        Me.NameStatusCombo.ItemAppearance = Appearance74
        ValueListItem4.DataValue = "Active"
        ValueListItem4.DisplayText = "Active"
        Appearance75.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        ValueListItem5.Appearance = Appearance75
        ValueListItem5.DataValue = "Inactive"
        ValueListItem5.DisplayText = "Inactive"
        Me.NameStatusCombo.Items.Add(ValueListItem4)
        Me.NameStatusCombo.Items.Add(ValueListItem5)
        Me.NameStatusCombo.LimitToList = True
        Me.NameStatusCombo.Location = New System.Drawing.Point(8, 32)
        Me.NameStatusCombo.Name = "NameStatusCombo"
        Me.NameStatusCombo.Size = New System.Drawing.Size(72, 24)
        Me.NameStatusCombo.TabIndex = 12
        '
        'UltraLabel1
        '
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 16)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel1.TabIndex = 77
        Me.UltraLabel1.Text = "Status"
        '
        'WorkPhoneBox
        '
        Appearance76.FontData.SizeInPoints = 10.0!
        Me.WorkPhoneBox.Appearance = Appearance76
        Me.WorkPhoneBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WorkPhoneBox.Location = New System.Drawing.Point(408, 128)
        Me.WorkPhoneBox.MaxLength = 50
        Me.WorkPhoneBox.Name = "WorkPhoneBox"
        Me.WorkPhoneBox.Size = New System.Drawing.Size(200, 24)
        Me.WorkPhoneBox.TabIndex = 44
        '
        'UltraLabel25
        '
        Me.UltraLabel25.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel25.Location = New System.Drawing.Point(328, 128)
        Me.UltraLabel25.Name = "UltraLabel25"
        Me.UltraLabel25.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel25.TabIndex = 69
        Me.UltraLabel25.Text = "Alt Phone"
        '
        'HomePhoneBox
        '
        Appearance78.FontData.SizeInPoints = 10.0!
        Me.HomePhoneBox.Appearance = Appearance78
        Me.HomePhoneBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HomePhoneBox.Location = New System.Drawing.Point(408, 104)
        Me.HomePhoneBox.MaxLength = 50
        Me.HomePhoneBox.Name = "HomePhoneBox"
        Me.HomePhoneBox.Size = New System.Drawing.Size(200, 24)
        Me.HomePhoneBox.TabIndex = 42
        '
        'UltraLabel24
        '
        Me.UltraLabel24.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel24.Location = New System.Drawing.Point(328, 104)
        Me.UltraLabel24.Name = "UltraLabel24"
        Me.UltraLabel24.Size = New System.Drawing.Size(80, 16)
        Me.UltraLabel24.TabIndex = 67
        Me.UltraLabel24.Text = "Main Phone"
        '
        'AltEmailBox
        '
        Appearance79.FontData.SizeInPoints = 10.0!
        Me.AltEmailBox.Appearance = Appearance79
        Me.AltEmailBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltEmailBox.Location = New System.Drawing.Point(408, 80)
        Me.AltEmailBox.MaxLength = 100
        Me.AltEmailBox.Name = "AltEmailBox"
        Me.AltEmailBox.Size = New System.Drawing.Size(168, 24)
        Me.AltEmailBox.TabIndex = 40
        '
        'UltraLabel23
        '
        Me.UltraLabel23.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel23.Location = New System.Drawing.Point(328, 80)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel23.TabIndex = 65
        Me.UltraLabel23.Text = "Alt Email"
        '
        'MainEmailBox
        '
        Appearance80.FontData.SizeInPoints = 10.0!
        Me.MainEmailBox.Appearance = Appearance80
        Me.MainEmailBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainEmailBox.Location = New System.Drawing.Point(408, 56)
        Me.MainEmailBox.MaxLength = 100
        Me.MainEmailBox.Name = "MainEmailBox"
        Me.MainEmailBox.Size = New System.Drawing.Size(168, 24)
        Me.MainEmailBox.TabIndex = 38
        '
        'UltraLabel22
        '
        Me.UltraLabel22.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel22.Location = New System.Drawing.Point(328, 56)
        Me.UltraLabel22.Name = "UltraLabel22"
        Me.UltraLabel22.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel22.TabIndex = 63
        Me.UltraLabel22.Text = "Main Email"
        '
        'CountryBox
        '
        Appearance81.FontData.SizeInPoints = 10.0!
        Me.CountryBox.Appearance = Appearance81
        Me.CountryBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryBox.Location = New System.Drawing.Point(84, 176)
        Me.CountryBox.MaxLength = 50
        Me.CountryBox.Name = "CountryBox"
        Me.CountryBox.Size = New System.Drawing.Size(116, 24)
        Me.CountryBox.TabIndex = 34
        '
        'UltraLabel21
        '
        Me.UltraLabel21.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel21.Location = New System.Drawing.Point(12, 176)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel21.TabIndex = 61
        Me.UltraLabel21.Text = "Country"
        '
        'ZipBox
        '
        Appearance82.FontData.SizeInPoints = 10.0!
        Me.ZipBox.Appearance = Appearance82
        Me.ZipBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ZipBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZipBox.Location = New System.Drawing.Point(232, 152)
        Me.ZipBox.MaxLength = 15
        Me.ZipBox.Name = "ZipBox"
        Me.ZipBox.Size = New System.Drawing.Size(92, 24)
        Me.ZipBox.TabIndex = 32
        '
        'StateBox
        '
        Appearance83.FontData.SizeInPoints = 10.0!
        Me.StateBox.Appearance = Appearance83
        Me.StateBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.StateBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateBox.Location = New System.Drawing.Point(200, 152)
        Me.StateBox.MaxLength = 50
        Me.StateBox.Name = "StateBox"
        Me.StateBox.Size = New System.Drawing.Size(32, 24)
        Me.StateBox.TabIndex = 30
        '
        'CityBox
        '
        Appearance84.FontData.SizeInPoints = 10.0!
        Me.CityBox.Appearance = Appearance84
        Me.CityBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CityBox.Location = New System.Drawing.Point(84, 152)
        Me.CityBox.MaxLength = 50
        Me.CityBox.Name = "CityBox"
        Me.CityBox.Size = New System.Drawing.Size(116, 24)
        Me.CityBox.TabIndex = 28
        '
        'UltraLabel20
        '
        Me.UltraLabel20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel20.Location = New System.Drawing.Point(12, 152)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel20.TabIndex = 57
        Me.UltraLabel20.Text = "City/St/Zip"
        '
        'AddressBox
        '
        Appearance85.FontData.SizeInPoints = 10.0!
        Me.AddressBox.Appearance = Appearance85
        Me.AddressBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressBox.Location = New System.Drawing.Point(84, 128)
        Me.AddressBox.MaxLength = 255
        Me.AddressBox.Name = "AddressBox"
        Me.AddressBox.Size = New System.Drawing.Size(240, 24)
        Me.AddressBox.TabIndex = 26
        '
        'UltraLabel19
        '
        Me.UltraLabel19.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel19.Location = New System.Drawing.Point(12, 128)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel19.TabIndex = 55
        Me.UltraLabel19.Text = "Address"
        '
        'CompanyBox
        '
        Appearance86.FontData.SizeInPoints = 10.0!
        Me.CompanyBox.Appearance = Appearance86
        Me.CompanyBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyBox.Location = New System.Drawing.Point(84, 104)
        Me.CompanyBox.MaxLength = 100
        Me.CompanyBox.Name = "CompanyBox"
        Me.CompanyBox.Size = New System.Drawing.Size(240, 24)
        Me.CompanyBox.TabIndex = 24
        '
        'UltraLabel18
        '
        Me.UltraLabel18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel18.Location = New System.Drawing.Point(12, 104)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(66, 24)
        Me.UltraLabel18.TabIndex = 53
        Me.UltraLabel18.Text = "Comp/Org"
        '
        'FormalBox
        '
        Appearance163.FontData.SizeInPoints = 10.0!
        Me.FormalBox.Appearance = Appearance163
        Me.FormalBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormalBox.Location = New System.Drawing.Point(84, 80)
        Me.FormalBox.MaxLength = 100
        Me.FormalBox.Name = "FormalBox"
        Me.FormalBox.Size = New System.Drawing.Size(240, 24)
        Me.FormalBox.TabIndex = 22
        '
        'UltraLabel17
        '
        Me.UltraLabel17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel17.Location = New System.Drawing.Point(12, 80)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel17.TabIndex = 51
        Me.UltraLabel17.Text = "Formal"
        '
        'InformalBox
        '
        Appearance164.FontData.SizeInPoints = 10.0!
        Me.InformalBox.Appearance = Appearance164
        Me.InformalBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InformalBox.Location = New System.Drawing.Point(84, 56)
        Me.InformalBox.MaxLength = 100
        Me.InformalBox.Name = "InformalBox"
        Me.InformalBox.Size = New System.Drawing.Size(240, 24)
        Me.InformalBox.TabIndex = 20
        '
        'UltraLabel16
        '
        Me.UltraLabel16.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel16.Location = New System.Drawing.Point(12, 56)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(66, 16)
        Me.UltraLabel16.TabIndex = 49
        Me.UltraLabel16.Text = "Informal"
        '
        'LastNameBox
        '
        Appearance173.FontData.SizeInPoints = 10.0!
        Me.LastNameBox.Appearance = Appearance173
        Me.LastNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastNameBox.Location = New System.Drawing.Point(212, 32)
        Me.LastNameBox.MaxLength = 50
        Me.LastNameBox.Name = "LastNameBox"
        Me.LastNameBox.Size = New System.Drawing.Size(112, 24)
        Me.LastNameBox.TabIndex = 18
        '
        'FirstNameBox
        '
        Appearance174.FontData.SizeInPoints = 10.0!
        Me.FirstNameBox.Appearance = Appearance174
        Me.FirstNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstNameBox.Location = New System.Drawing.Point(124, 32)
        Me.FirstNameBox.MaxLength = 50
        Me.FirstNameBox.Name = "FirstNameBox"
        Me.FirstNameBox.Size = New System.Drawing.Size(88, 24)
        Me.FirstNameBox.TabIndex = 16
        '
        'HonorificBox
        '
        Appearance165.FontData.SizeInPoints = 10.0!
        Me.HonorificBox.Appearance = Appearance165
        Me.HonorificBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HonorificBox.Location = New System.Drawing.Point(84, 32)
        Me.HonorificBox.MaxLength = 50
        Me.HonorificBox.Name = "HonorificBox"
        Me.HonorificBox.Size = New System.Drawing.Size(40, 24)
        Me.HonorificBox.TabIndex = 14
        '
        'UltraLabel15
        '
        Me.UltraLabel15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel15.Location = New System.Drawing.Point(84, 16)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(60, 16)
        Me.UltraLabel15.TabIndex = 45
        Me.UltraLabel15.Text = "Honorific"
        '
        'MembershipGroupBox
        '
        Me.MembershipGroupBox.Controls.Add(Me.MemberCategoryCombo)
        Me.MembershipGroupBox.Controls.Add(Me.UltraLabel14)
        Me.MembershipGroupBox.Controls.Add(Me.ExpirationDateCombo)
        Me.MembershipGroupBox.Controls.Add(Me.UltraLabel13)
        Me.MembershipGroupBox.Controls.Add(Me.MembershipDateCombo)
        Me.MembershipGroupBox.Controls.Add(Me.UltraLabel12)
        Me.MembershipGroupBox.Controls.Add(Me.UltraLabel11)
        Me.MembershipGroupBox.Controls.Add(Me.UltraLabel10)
        Me.MembershipGroupBox.Controls.Add(Me.JoinDateCombo)
        Me.MembershipGroupBox.Controls.Add(Me.MembershipStatusCombo)
        Me.MembershipGroupBox.Location = New System.Drawing.Point(16, 64)
        Me.MembershipGroupBox.Name = "MembershipGroupBox"
        Me.MembershipGroupBox.Size = New System.Drawing.Size(184, 160)
        Me.MembershipGroupBox.SupportThemes = False
        Me.MembershipGroupBox.TabIndex = 45
        Me.MembershipGroupBox.Text = "Membership Information"
        '
        'MemberCategoryCombo
        '
        Me.MemberCategoryCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.MemberCategoryCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn19.Header.Enabled = False
        UltraGridColumn19.Header.VisiblePosition = 0
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.Width = 66
        UltraGridColumn20.Header.Caption = "Activity"
        UltraGridColumn20.Header.Enabled = False
        UltraGridColumn20.Header.VisiblePosition = 1
        UltraGridColumn20.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn20.Width = 151
        UltraGridBand10.Columns.AddRange(New Object() {UltraGridColumn19, UltraGridColumn20})
        Me.MemberCategoryCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand10)
        Me.MemberCategoryCombo.DisplayMember = ""
        Me.MemberCategoryCombo.DropDownWidth = 170
        Me.MemberCategoryCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemberCategoryCombo.LimitToList = True
        Me.MemberCategoryCombo.Location = New System.Drawing.Point(72, 52)
        Me.MemberCategoryCombo.Name = "MemberCategoryCombo"
        Me.MemberCategoryCombo.Size = New System.Drawing.Size(104, 24)
        Me.MemberCategoryCombo.TabIndex = 4
        Me.MemberCategoryCombo.ValueMember = ""
        '
        'UltraLabel14
        '
        Me.UltraLabel14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Location = New System.Drawing.Point(8, 128)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel14.TabIndex = 23
        Me.UltraLabel14.Text = "Exp Date"
        '
        'ExpirationDateCombo
        '
        Appearance87.FontData.SizeInPoints = 10.0!
        Me.ExpirationDateCombo.Appearance = Appearance87
        Me.ExpirationDateCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ExpirationDateCombo.CalendarLook = Me.UltraCalendarLook1
        Me.ExpirationDateCombo.DateButtons.Add(DateButton5)
        Me.ExpirationDateCombo.Location = New System.Drawing.Point(72, 128)
        Me.ExpirationDateCombo.Name = "ExpirationDateCombo"
        Me.ExpirationDateCombo.NonAutoSizeHeight = 23
        Me.ExpirationDateCombo.NullDateLabel = ""
        Me.ExpirationDateCombo.Size = New System.Drawing.Size(104, 21)
        Me.ExpirationDateCombo.TabIndex = 10
        Me.ExpirationDateCombo.Value = resources.GetObject("ExpirationDateCombo.Value")
        '
        'UltraLabel13
        '
        Me.UltraLabel13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Location = New System.Drawing.Point(8, 104)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel13.TabIndex = 21
        Me.UltraLabel13.Text = "MS Date"
        '
        'MembershipDateCombo
        '
        Appearance88.FontData.SizeInPoints = 10.0!
        Me.MembershipDateCombo.Appearance = Appearance88
        Me.MembershipDateCombo.BackColor = System.Drawing.SystemColors.Window
        Me.MembershipDateCombo.CalendarLook = Me.UltraCalendarLook1
        Me.MembershipDateCombo.DateButtons.Add(DateButton6)
        Me.MembershipDateCombo.Location = New System.Drawing.Point(72, 104)
        Me.MembershipDateCombo.Name = "MembershipDateCombo"
        Me.MembershipDateCombo.NonAutoSizeHeight = 23
        Me.MembershipDateCombo.NullDateLabel = ""
        Me.MembershipDateCombo.Size = New System.Drawing.Size(104, 21)
    End Sub

#End Region
End Class
