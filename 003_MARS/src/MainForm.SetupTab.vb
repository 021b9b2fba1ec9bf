' Handles the form's setup work: importing names from a tab-delimited text file, running the task
' picked in DatabaseTaskCombo, checking the licence entry, loading and saving per-user settings,
' binding the code lists and combos, and saving setup grids. ImportNames first calls
' CreateSchemaINI to describe the chosen file to the Jet text driver, then reads it as a table. It
' copies each row into theName.ImportNamesDS and saves them all with one UpdateImportNames call.
' Tab changes drive saving: both ActiveTabChanged handlers pass the page being left to
' UpdateSetupTab, whose Update*Grid methods commit the grid, save, reload the data set and rebind
' through the matching Load* method. State is shared through form-level values such as gNameID,
' gPrinterName, gAutoLogon and gMergeDocumentsDirectory.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.IO
Imports System.Data.OleDb
Imports ADODB
Imports System.Xml
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinSchedule
Imports System.Media

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception anywhere in the import, whether reading the file, mapping columns or saving,
    ''' lands in the outer Catch and is logged under M875, so the user sees the log entry rather
    ''' than an unhandled error.
    ''' </summary>
    Private Sub ImportNames()

        Try
            Dim CurrentRow As DataRow
            Dim CurrentTable As DataTable
            Dim FirstNameDataUsed As Boolean
            Dim ImportConnectionString As String
            Dim dadapter As OleDbDataAdapter
            Dim expDS As DataSet
            Dim ImportDS As DataSet
            Dim fInfo As FileInfo

            Dim HonorificDataUsed As Boolean
            Dim FilePath As String
            Dim FileName As String
            Dim ImportBatchID As String
            Dim sHonorific As String

            Dim FirstNameResult As Integer
            Dim NameResult As Integer
            Dim ImportBatchResult As Integer
            Dim ExpColumnName As String
            Dim HonorificResult As Integer
            Dim v As Integer
            Dim importFile As String
            Dim isql As String

            Dim ImportConnection As OleDbConnection
            Dim NewRow As DataRow

            ' The dialog accepts only an existing single .txt file; its full path is then split
            ' into folder and file name for the text driver.
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.InitialDirectory = "C:\MARS"
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.DefaultExt = "txt"
            OpenFileDialog1.Filter = "MARS Import Names File|*.txt"
            OpenFileDialog1.Title = "Select MARS Import Names file to open..."
            OpenFileDialog1.ValidateNames = True

            ' Cancelling leaves everything untouched, including any schema.ini in the folder.
            If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            importFile = OpenFileDialog1.FileName

            ' CreateSchemaINI has to run before the connection opens, because its ColNameHeader
            ' entry is what lets the first line supply the column names matched below. If it
            ' returns False, nothing is read.
            If Not CreateSchemaINI(importFile) Then Exit Sub

            fInfo = New FileInfo(importFile)
            FilePath = fInfo.DirectoryName
            FileName = fInfo.Name

            ' The Jet text driver treats a folder as the database and each file in it as a table,
            ' so Data Source is the directory and the file name becomes the table name in the
            ' SELECT.
            ImportConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FilePath & ";" & _
            "Extended Properties=""Text;HDR=NO;"""

            isql = "SELECT * FROM [" & FileName & "]"

            ImportConnection = New OleDbConnection(ImportConnectionString)
            ' The Finally closes the connection whether or not Fill succeeds; a read error still
            ' goes on to the outer Catch.
            Try
                ImportConnection.Open()

                dadapter = New OleDbDataAdapter(isql, ImportConnection)

                expDS = New DataSet
                dadapter.Fill(expDS, "ImportNames")
            Finally
                ImportConnection.Close()
            End Try

            ' New rows go into theName's own import data set, so its columns, not the file's,
            ' decide which values can be kept.
            ImportDS = theName.ImportNamesDS

            ' One batch ID is made per import. It is stamped on every row at 152 and shown in the
            ' final message, so the whole file's names can be found together later.
            ImportBatchID = Utility.MakeBatchID


            CurrentTable = expDS.Tables(0)

            ' Both flags start True and are switched off at 116 and 117 when the needed headers
            ' are not found.
            FirstNameDataUsed = True
            HonorificDataUsed = True


            ' Column 0 is never examined here, so an index still at zero means that header was not
            ' found.
            For v = 1 To CurrentTable.Columns.Count - 1

                ExpColumnName = CurrentTable.Columns.Item(v).ColumnName
                Select Case ExpColumnName
                    Case "Honorific"
                        HonorificResult = v
                    Case "FirstName"
                        FirstNameResult = v
                    Case "LastName"
                        NameResult = v
                    Case "NameBatch"
                        ImportBatchResult = v

                End Select
            Next v

            ' Greetings need both names. For example, a file whose header has FirstName in column
            ' 2 but no LastName leaves NameResult at 0, so no greeting is built for any row.
            If FirstNameResult = 0 Or NameResult = 0 Then FirstNameDataUsed = False
            If HonorificResult = 0 Then HonorificDataUsed = False

            ' The salutation format comes from the local options and is passed unchanged to
            ' BuildInformalGreeting for every row.
            Dim informalGreeting As Integer = Utility.GetOption(LocalSetting.DatabaseOptions.doInformalSalutationHonLastName, theLocalSetting.LocalOptions)

            For Each CurrentRow In CurrentTable.Rows
                ' NewRow starts from the import table's schema, so any column the file doesn't
                ' supply keeps that table's default.
                NewRow = ImportDS.Tables(0).NewRow

                For v = 0 To CurrentTable.Columns.Count - 1

                    ExpColumnName = CurrentTable.Columns.Item(v).ColumnName

                    ' A NameID in the file is not copied, so the new row keeps whatever NameID the
                    ' import table gives it.
                    If ExpColumnName <> "NameID" Then


                        ' The empty Catch drops a single value when the file has a header the
                        ' import table lacks, or a value that can't be converted to the column's
                        ' type. The rest of the row is still imported.
                        Try
                            NewRow(ExpColumnName) = CurrentRow(v)
                        Catch : End Try
                    End If
                Next v

                ' The honorific is reset for each row so a value from the previous row can't carry
                ' into this row's greetings.
                sHonorific = ""
                ' A greeting is built only when the file left InformalGreeting empty; a value
                ' supplied in the file is kept as is.
                If IsDBNull(NewRow("InformalGreeting")) And FirstNameDataUsed = True Then

                    ' Appending "" turns a DBNull cell into an empty string before it is passed
                    ' on.
                    If HonorificDataUsed = True Then sHonorific = CurrentRow(HonorificResult) & ""
                    NewRow("InformalGreeting") = Utility.BuildInformalGreeting(informalGreeting, sHonorific, CurrentRow(FirstNameResult) & "", CurrentRow(NameResult) & "")

                End If

                ' sHonorific is filled only inside the informal branch above. When the file
                ' supplied InformalGreeting, the formal greeting is built with an empty honorific.
                If IsDBNull(NewRow("FormalGreeting")) And FirstNameDataUsed = True Then
                    NewRow("FormalGreeting") = Utility.BuildFormalGreeting(sHonorific, CurrentRow(FirstNameResult) & "", CurrentRow(NameResult) & "")
                End If

                ' Every imported row gets a MasterNameID of 0 and this import's batch ID, whatever
                ' the file held in those columns.
                NewRow("MasterNameID") = 0
                NewRow("NameBatch") = ImportBatchID
                ' Only the exact values Active and Inactive are kept. A blank status or one such
                ' as Pending becomes Active.
                If (NewRow("NameStatus") & "") <> "Active" And _
                (NewRow("NameStatus") & "") <> "Inactive" Then NewRow("NameStatus") = "Active"
                ImportDS.Tables(0).Rows.Add(NewRow)

            Next

            ' All rows are saved in one call after the loop. A failure inside the loop jumps to
            ' the Catch before this line, so none of this file's rows are saved here.
            theName.UpdateImportNames()
            ' The count is the number of rows read from the file, which is also the number added,
            ' since no row is skipped.
            MsgBox("Import complete - imported " & CurrentTable.Rows.Count & " names.  These names were given the Import Batch ID of " & ImportBatchID, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Import Names")

        Catch ex As Exception
            PostErrorLog("M875", "Unable to import names for an unspecified reason.  " & _
            "Check the import file for the correct format and that the content of the cells contain the expected type of data (dates, text).  " & _
            "The following error message may provide additional information.  For help with importing, contact Harborview Systems.  " & _
            "Error message is: " & ex.Message, "MainForm", "ImportNames")
        End Try


    End Sub


    ''' <summary>
    ''' Writes schema.ini beside the import file with one section for that file: the first line
    ''' holds column names, fields are tab-separated and the text is ANSI. Returns True once
    ''' written. On the early exit the function returns the Boolean default, False.
    ''' </summary>
    Private Function CreateSchemaINI(ByVal ImportFile As String) As Boolean
        Dim NewFile As FileInfo
        Dim fs As FileStream
        Dim Filepath As String
        Dim Filename As String

        NewFile = New FileInfo(ImportFile)
        Filepath = NewFile.DirectoryName
        Filename = NewFile.Name

        ' The text driver looks for schema.ini in the same folder as the file it reads, which is
        ' why the path is built from the import file's directory.
        Dim SchemaFileName As String = Filepath & "\schema.ini"

        Try
            ' FileMode.Create replaces any schema.ini already in the import folder, including
            ' sections for other files. If it can't be opened, the user is told, nothing is
            ' written and False stops the import.
            fs = New FileStream(SchemaFileName, FileMode.Create)
        Catch
            MsgBox("Can't access '" & SchemaFileName & "' - it is probably being used by another program.  Close this file and then try again.", MsgBoxStyle.Exclamation, "File in Use")
            Exit Function
        End Try
        Dim sw As New StreamWriter(fs)


        ' The section name must be the bare file name, matching the table name ImportNames uses in
        ' its SELECT.
        sw.WriteLine("[" & Filename & "]")
        sw.WriteLine("ColNameHeader=True")
        sw.WriteLine("Format=TabDelimited")
        sw.WriteLine("CharacterSet=ANSI")

        ' Closing the writer flushes the text to disk before ImportNames opens the connection and
        ' the driver reads the file.
        sw.Close()
        fs.Close()
        Return True

    End Function

    ''' <summary>
    ''' Runs the task chosen in DatabaseTaskCombo. A new database (CR, and CL before this one's codes
    ''' go into it) is the template beside the program, copied as Startup copies it on first run.
    ''' </summary>
    Private Sub DatabaseTaskButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatabaseTaskButton.Click
        Dim TaskFile As String

        Try
            ' Task codes: CR creates a database, CL creates one and copies this database's codes
            ' into it, BT writes a blank import template, IN imports names, EE exports the error
            ' log and BC compacts the database. Any other value does nothing.
            Select Case DatabaseTaskCombo.Value
                Case "CR", "CL"
                    TaskFile = AskForTaskFile("Save the new MARS database as...", "MARS Database Files|*.mdb", "mdb")
                    If TaskFile = "" Then Exit Sub
                    ' Overwrite is True, so a file the user picked in the save dialog is replaced
                    ' by the template copy.
                    File.Copy(Application.StartupPath & "\mars.md_", TaskFile, True)
                    ' The copy must finish first, because CloneCodes opens the new file and
                    ' inserts into its tables.
                    If DatabaseTaskCombo.Value = "CL" Then CloneCodes(TaskFile)
                    MsgBox("The new MARS database is '" & TaskFile & "'.  You may log into it with a logon ID of 'admin' and a blank password.", MsgBoxStyle.Information, DatabaseTaskCombo.Text)
                Case "BT"
                    TaskFile = AskForTaskFile("Save the blank import template as...", "MARS Import Names File|*.txt", "txt")
                    If TaskFile = "" Then Exit Sub
                    ' The header line names the columns ImportNames takes; NameID it never reads.
                    Dim Columns As New List(Of String)
                    ' The header comes from the same data set ImportNames fills, so a template's
                    ' column names match what the import keeps.
                    For Each Column As DataColumn In theName.ImportNamesDS.Tables(0).Columns
                        If Column.ColumnName <> "NameID" Then Columns.Add(Column.ColumnName)
                    Next
                    ' Only the header line is written, tab-joined and ended with CRLF; the user
                    ' adds the name rows.
                    File.WriteAllText(TaskFile, String.Join(vbTab, Columns.ToArray) & vbCrLf)
                    MsgBox("The blank template is '" & TaskFile & "'.  Fill in one name per line, tab-delimited, then import it.", MsgBoxStyle.Information, DatabaseTaskCombo.Text)
                Case "IN"
                    ImportNames()
                Case "EE"
                    TaskFile = AskForTaskFile("Save the error log as...", "XML Files|*.xml", "xml")
                    If TaskFile = "" Then Exit Sub
                    ' The whole error log is written as one XML text, replacing any file of that
                    ' name.
                    File.WriteAllText(TaskFile, theErrorLog.GetErrorLogXML)
                    MsgBox("The error log is exported to '" & TaskFile & "'.", MsgBoxStyle.Information, DatabaseTaskCombo.Text)
                Case "BC"
                    CompactTheDatabase()
            End Select
        Catch ex As Exception
            ' Failures in any task, including the file copies and CloneCodes, are logged under
            ' M981.
            PostErrorLog("M981", "Unable to do the database task: " & ex.Message, "MainForm", "DatabaseTaskButton")
        End Try
    End Sub

    ''' <summary>The file the user names for a task's output, or "" when the dialog is cancelled.</summary>
    Private Function AskForTaskFile(ByVal Title As String, ByVal Filter As String, ByVal Extension As String) As String
        SaveFileDialog1.Title = Title
        SaveFileDialog1.Filter = Filter
        SaveFileDialog1.DefaultExt = Extension
        ' Clearing FileName keeps the last task's file name from showing as the suggested name for
        ' this one.
        SaveFileDialog1.FileName = ""
        ' Each save dialog opens in the program's MARS folder.
        SaveFileDialog1.InitialDirectory = gMARSDirectory
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Return ""
        Return SaveFileDialog1.FileName
    End Function

    ''' <summary>
    ''' Copies this database's code tables into another database. The rows are read as new rows, so
    ''' the other database's adapter inserts every one of them.
    ''' </summary>
    Private Sub CloneCodes(ByVal DatabaseFile As String)
        ' Each table is copied separately, in the order listed, through its own pair of adapters.
        For Each CodeTable As String In New String() {"CategoryType", "Category", "Participation", "AccountNumber", "Relationship"}
            Dim Codes As New DataSet
            ' Fill opens the closed connection itself and closes it again afterwards.
            Dim FromAdapter As New OleDbDataAdapter("select * from " & CodeTable, New OleDbConnection(MARSConnectionString))
            ' Without this the filled rows would be Unchanged, and Update at 272 would send no
            ' inserts.
            FromAdapter.AcceptChangesDuringFill = False
            FromAdapter.Fill(Codes, CodeTable)

            ' This connection points at the copied file named in the save dialog, not at the
            ' current database.
            Dim ToAdapter As New OleDbDataAdapter("select * from " & CodeTable, New OleDbConnection("Provider='Microsoft.Jet.OLEDB.4.0';Data Source='" & DatabaseFile & "';"))
            ' The command builder writes the INSERT from the target table's columns, as read
            ' through the select.
            ToAdapter.InsertCommand = New OleDbCommandBuilder(ToAdapter).GetInsertCommand
            ToAdapter.Update(Codes, CodeTable)
        Next
    End Sub

    Private Sub LicenseNumberBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LicenseNumberBox.Leave, LicenseeBox.Leave

        ' The licence file keeps the entry as typed; Startup checks it again at every start.
        myLicense.SetSetting("Licensee", Me.LicenseeBox.Text)
        myLicense.SetSetting("LicenseNumber", Me.LicenseNumberBox.Text)
        SaveLicenseFile()

        ' Both tests must pass. For example, a one-letter licensee with a number that does match
        ' still falls to the ElseIf and is reported as not valid.
        If ComputeLicense(Me.LicenseeBox.Text) = Me.LicenseNumberBox.Text _
        And Me.LicenseeBox.TextLength > 1 Then

            ' gLicensed changes only for this session; the licence file already holds the entry
            ' whether or not it is valid.
            gLicensed = True
            MsgBox("MARS is now licensed for network usage.", MsgBoxStyle.Information, "MARS License Number")

        ElseIf Me.LicenseNumberBox.TextLength > 0 Then
            gLicensed = False
            MsgBox("The license number entered is not valid.  " & _
            "Please check the Licensee and License Number entries for accuracy.", _
            MsgBoxStyle.Exclamation, "Invalid License Number")
        Else
            ' With no number typed, the program becomes unlicensed without a message.
            gLicensed = False
        End If

    End Sub

    ''' <summary>
    ''' gAutoLogon holds Y or N; UpdateUserSettings saves it and LoadUserSettings reads the same
    ''' letters back to set the box.
    ''' </summary>
    Private Sub LogMeOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogMeOnCheckbox.CheckedChanged
        If LogMeOnCheckbox.Checked = True Then
            gAutoLogon = "Y"
        Else
            gAutoLogon = "N"
        End If
    End Sub

    Private Sub MergeDirectoryBrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MergeDirectoryBrowseButton.Click

        FolderBrowserDialog1.Description = "Select your Merge Documents Directory...."

        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.Desktop
        ' The merge folder changes only on OK, and UpdateUserSettings saves it as MergeDirectory.
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

            gMergeDocumentsDirectory = FolderBrowserDialog1.SelectedPath
            Me.MergeDirectoryBox.Text = gMergeDocumentsDirectory

        End If

    End Sub

    Private Sub LoadUserSettings()

        ' Comparing with > "" tests for a non-empty value, so a missing setting keeps the current
        ' printer.
        If mySettings.GetSetting("DefaultPrinter") > "" Then gPrinterName = mySettings.GetSetting("DefaultPrinter")

        ' Any saved value other than Y, including none, leaves the box unchecked.
        If mySettings.GetSetting("AutoLogon") = "Y" Then
            LogMeOnCheckbox.CheckedValue = True
        Else
            LogMeOnCheckbox.CheckedValue = False
        End If

        If mySettings.GetSetting("EmailAuthentication") = "Y" Then
            ServerCheckbox.CheckedValue = True
        Else
            ServerCheckbox.CheckedValue = False
        End If

        Me.SMTPServerBox.Text = mySettings.GetSetting("SMTPServer")
        Me.MyEmailAddressBox.Text = mySettings.GetSetting("EmailAddress")
        Me.EmailAccountNameBox.Text = mySettings.GetSetting("EmailAccount")
        ' The saved password is decrypted with the same key argument EncryptTheString uses at 364.
        ' Changing one without the other would make the stored password unreadable.
        Me.EmailPasswordBox.Text = DecryptTheString(mySettings.GetSetting("EmailPassword"), "<EMAIL_PASSWORD_KEY>")
        ' An empty saved folder leaves the box's existing text in place.
        If mySettings.GetSetting("MergeDirectory") > "" Then Me.MergeDirectoryBox.Text = mySettings.GetSetting("MergeDirectory")

    End Sub

    Private Sub LoadLicense()
        ' Shows the saved licence entries only; gLicensed is not checked or set here.
        Me.LicenseeBox.Text = Utility.myLicense.GetSetting("Licensee")
        Me.LicenseNumberBox.Text = Utility.myLicense.GetSetting("LicenseNumber")
    End Sub

    ''' <summary>
    ''' My Settings go back into the user settings that EndTheProgram saves, in the form
    ''' LoadUserSettings reads them.
    ''' </summary>
    Private Sub UpdateUserSettings()
        Try
            ' Appending "" turns an unset value into an empty string before it is stored.
            mySettings.SetSetting("DefaultPrinter", gPrinterName & "")
            mySettings.SetSetting("AutoLogon", gAutoLogon & "")
            ' Y or N matches the test LoadUserSettings makes when it reads this setting back.
            mySettings.SetSetting("EmailAuthentication", IIf(ServerCheckbox.Checked, "Y", "N"))
            mySettings.SetSetting("SMTPServer", Me.SMTPServerBox.Text)
            mySettings.SetSetting("EmailAddress", Me.MyEmailAddressBox.Text)
            mySettings.SetSetting("EmailAccount", Me.EmailAccountNameBox.Text)
            ' The password is stored encrypted, never as the plain text from the box.
            mySettings.SetSetting("EmailPassword", EncryptTheString(Me.EmailPasswordBox.Text, "<EMAIL_PASSWORD_KEY>"))
            mySettings.SetSetting("MergeDirectory", gMergeDocumentsDirectory)
        Catch ex As Exception
            PostErrorLog("M980", "Unable to keep your settings: " & ex.Message, "MainForm", "UpdateUserSettings")
        End Try
    End Sub

    Private Sub NamePrinterButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NamePrinterButton.Click
        ' The printer chosen here is the one print screen uses.
        If gPrinterName > "" Then PrintDialog1.PrinterSettings.PrinterName = gPrinterName
        ' Cancelling keeps the current printer name.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then gPrinterName = PrintDialog1.PrinterSettings.PrinterName
    End Sub

    ' The user grid's permission check columns, at the Permissions bit each stands for (Users.UserPermissions).
    Private ReadOnly PermissionColumns() As String = {"", "LookupNames", "LookupAll", "NameView", "NameEdit", "ActivityView", "ActivityEdit", "Admin"}

    Private Sub UserGrid_InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs) Handles UserGrid.InitializeRow
        ' Entry 0 of PermissionColumns is blank, so the loop starts at 1 and each array index
        ' equals its bit number.
        For Bit As Integer = 1 To Users.UserPermissions.upSetup
            ' GetOption reads that bit of the row's Permissions value; CBool turns it into the
            ' check box's state.
            e.Row.Cells(PermissionColumns(Bit)).Value = CBool(GetOption(Bit, e.Row.Cells("Permissions").Value))
        Next
    End Sub

    ''' <summary>
    ''' A permission check sets or clears its bit of Permissions. A password is stored as its hash once
    ''' the password and its confirmation match.
    ''' </summary>
    Private Sub UserGrid_AfterCellUpdate(ByVal sender As Object, ByVal e As CellEventArgs) Handles UserGrid.AfterCellUpdate
        Dim theRow As UltraGridRow = e.Cell.Row
        ' IndexOf returns -1 for any column not in the list and 0 only for the blank entry, so Bit
        ' > 0 picks out the permission columns alone.
        Dim Bit As Integer = Array.IndexOf(PermissionColumns, e.Cell.Column.Key)

        If Bit > 0 Then
            ' SetOption writes the check box's new state into that bit. The other bits of
            ' Permissions are passed through in the same call.
            theRow.Cells("Permissions").Value = SetOption(Bit, e.Cell.Value, theRow.Cells("Permissions").Value)
        ElseIf e.Cell.Column.Key = "Password" Or e.Cell.Column.Key = "ConfirmPassword" Then
            ' Both cells are compared as strings, so two empty cells match. Typing Password "abc"
            ' with Confirm still empty gives no hash and no message; typing Confirm "abc"
            ' afterwards matches, and the hash is stored.
            If theRow.Cells("Password").Value & "" = theRow.Cells("ConfirmPassword").Value & "" Then
                theRow.Cells("HashPassword").Value = HashThePassword(theRow.Cells("Password").Value & "")
            ElseIf e.Cell.Column.Key = "ConfirmPassword" Then
                ' The mismatch message appears only after the confirmation is edited, so typing
                ' the password first does not raise it.
                MsgBox("The password and its confirmation do not match - the password is not changed.", MsgBoxStyle.Exclamation, "Confirm Password")
            End If
        End If
    End Sub

    Private Sub LoadActivityCodes()


        Try
            Dim vActivity As New DataView
            vActivity.Table = CategoryDS.Tables("Category")
            ' The checked lists show only rows with Status 'A', while the combos bound below use
            ' the whole table, inactive rows included.
            vActivity.RowFilter = "Status = 'A'"
            With ActivityCheckedListbox

                .ListDataView = vActivity
                .ListPrimaryKeyField = "Category"
                .DisplayMember = "CatDescription"
                .ValueMember = "Category"
                .LoadList()

            End With

            Dim vType As New DataView
            ' Activity types are not filtered by status.
            vType.Table = CategoryDS.Tables("CategoryType")
            With ActivityTypeCheckedListbox
                .ListDataView = vType
                .ListPrimaryKeyField = "CategoryType"
                .DisplayMember = "Description"
                .ValueMember = "CategoryType"
                .LoadList()
            End With

            Dim vMember As New DataView
            vMember.Table = MemberCategoryDS.Tables("Category")
            vMember.RowFilter = "Status = 'A'"
            With MembershipCategoryListbox
                .ListDataView = vMember
                .ListPrimaryKeyField = "Category"
                .DisplayMember = "CatDescription"
                .ValueMember = "Category"
                .LoadList()
            End With


            ' The combos are rebound to the reloaded data sets each time, which is what lets the
            ' Update*Grid methods refresh them after a save.
            ActivityCategoryCombo.SetDataBinding(CategoryDS, "Category", True)
            ActivityCategoryCombo.DisplayMember = "CatDescription"
            ActivityCategoryCombo.ValueMember = "Category"

            'Activity code Combo
            ActivityCombo.SetDataBinding(CategoryDS, "Category", True)
            ActivityCombo.DisplayMember = "CatDescription"
            ActivityCombo.ValueMember = "Category"
            'Activity Code combo

            'Activity type code combo
            ActivityTypeCombo.SetDataBinding(CategoryDS, "CategoryType", True)
            ActivityTypeCombo.DisplayMember = "CategoryType"
            ActivityTypeCombo.ValueMember = "CategoryType"


            'Member Category
            MemberCategoryCombo.SetDataBinding(MemberCategoryDS, "Category", True)
            MemberCategoryCombo.DisplayMember = "CatDescription"
            MemberCategoryCombo.ValueMember = "Category"


        Catch ex As Exception
            ' A binding failure is logged under M930 and the lists keep whatever they showed
            ' before.
            PostErrorLog("M930", "Unable to load activity codes: " & ex.Message, "MainForm", "LoadActivityCodes")
        End Try

    End Sub

    Private Sub LoadParticipationCodes()

        Try
            Dim v As New DataView
            v.Table = ParticipationDS.Tables("Participation")
            ' As with categories, only active participation codes appear in the checked list; both
            ' combos use the full table.
            v.RowFilter = "Status = 'A'"

            With ParticipationCheckedListbox
                .ListDataView = v
                .ListPrimaryKeyField = "Participation"
                .DisplayMember = "PartDescription"
                .ValueMember = "Participation"

                .LoadList()

            End With


            ActivityParticipationCombo.SetDataBinding(ParticipationDS, "Participation", True)
            ActivityParticipationCombo.ValueMember = "Participation"
            ActivityParticipationCombo.DisplayMember = "PartDescription"

            ParticipationCombo.SetDataBinding(ParticipationDS, "Participation", True)
            ParticipationCombo.ValueMember = "Participation"
            ParticipationCombo.DisplayMember = "PartDescription"

        Catch ex As Exception
            PostErrorLog("M931", "Unable to load participation codes: " & ex.Message, "MainForm", "LoadParticipationCodes")
        End Try

    End Sub

    Private Sub LoadAccounts()

        Try
            ' The account number serves as both the displayed text and the value.
            AccountCombo.SetDataBinding(AccountDS, "Accounts", True)
            AccountCombo.ValueMember = "AccountNumber"
            AccountCombo.DisplayMember = "AccountNumber"
        Catch ex As Exception
            PostErrorLog("M932", "Unable to load accounts codes: " & ex.Message, "MainForm", "LoadAccounts")
        End Try

    End Sub

    Private Sub LoadRelationships()

        Try
            ' Both relationship combos show and store the relationship text itself.
            RelationshipCombo.SetDataBinding(RelationshipDS, "Relationships", True)
            RelationshipCombo.ValueMember = "Relationship"
            RelationshipCombo.DisplayMember = "Relationship"

            RelationshipSelectCombo.SetDataBinding(RelationshipDS, "Relationships", True)
            RelationshipSelectCombo.ValueMember = "Relationship"
            RelationshipSelectCombo.DisplayMember = "Relationship"

        Catch ex As Exception
            PostErrorLog("M933", "Unable to load relationships codes: " & ex.Message, "MainForm", "LoadRelationships")
        End Try

    End Sub

    Private Sub MainTabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles MainTabControl.ActiveTabChanged

        Try
            ' The first activation has no previous tab, so there is nothing to save.
            If e.PreviousActiveTab Is Nothing Then Exit Sub
            Select Case e.PreviousActiveTab.Key
                Case "Name"
                    ' The name is saved and then reloaded by gNameID, so the record shown
                    ' afterwards reflects what was stored.
                    UpdateName()
                    InitializeName(gNameID)

                    Select Case e.Tab.Key
                        Case "Activity"

                            ' A new activity with no name chosen yet takes the current name, and
                            ' its display box shows that name's first and last names.
                            If gActivityMode = "New" _
                            And (Me.ActivityNameIDBox.Text = "0" Or Me.ActivityNameIDBox.Text = "") Then
                                Me.ActivityNameIDBox.Text = gNameID
                                Me.ActivityNameIDBox.Value = gNameID
                                theName.GetName(ActivityNameIDBox.Text)
                                Me.ActivityNameDisplayBox.Text = theName.FirstName & " " & theName.LastName
                            End If
                    End Select

                Case "Activity"

                    ' Activity edits are saved on leaving the tab only in View mode.
                    If gActivityMode = "View" Then
                        UpdateActivity()
                    End If


                Case "Setup"
                    ' Leaving the Setup tab saves its active inner page, just as switching pages
                    ' inside it does.
                    UpdateSetupTab(SetupTabControl.ActiveTab.Key)

            End Select
        Catch ex As Exception
            PostErrorLog("M934", "Unable to update records after tab change: " & ex.Message, _
            "MainForm", "MainTabControl")
        End Try
    End Sub

    Private Sub SetupTabControl_ActiveTabChanged(ByVal sender As Object, _
    ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) _
    Handles SetupTabControl.ActiveTabChanged
        Try

            If e.PreviousActiveTab Is Nothing Then Exit Sub
            ' The page being left is saved, not the one being opened.
            UpdateSetupTab(e.PreviousActiveTab.Key)
        Catch ex As Exception
            PostErrorLog("M935", "Unable to update records after setup tab change: " & _
            ex.Message, "MainForm", "SetupTabControl")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the setup page being left: its grid, or the database settings its options changed.
    ''' </summary>
    Private Sub UpdateSetupTab(ByVal Key As String)
        ' Keys not listed here, and pages whose changes are stored as soon as they are made, save
        ' nothing on leaving.
        Select Case Key
            Case "Activity"
                UpdateActivityGrid()
            Case "ActivityTypes"
                UpdateActivityTypeGrid()
            Case "Participation"
                UpdateParticipationGrid()
            Case "Accounts"
                UpdateAccountGrid()
            Case "Relationships"
                UpdateRelationshipGrid()
            Case "Users"
                UpdateUserGrid()
            ' Both pages keep their choices in the local options, saved with one call.
            Case "Membership", "Database"
                theLocalSetting.UpdateLocalSetting()
        End Select
    End Sub

    Private Sub AllowNull_ItemNotInList(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles ActivityLookupCombo.ItemNotInList, _
        ActivityCategoryCombo.ItemNotInList, ActivityCombo.ItemNotInList, MemberCategoryCombo.ItemNotInList, ActivityParticipationCombo.ItemNotInList, _
        ParticipationCombo.ItemNotInList, AccountCombo.ItemNotInList, OtherLookupCombo.ItemNotInList, OtherActivityLookupCombo.ItemNotInList, _
        DatabaseTaskCombo.ItemNotInList, MembershipProcessCombo.ItemNotInList, MembershipStatusCombo.ItemNotInList, RelationshipCombo.ItemNotInList, _
        RelationshipSelectCombo.ItemNotInList

        ' An empty entry is allowed: RetainFocus False lets the user leave a combo they cleared.
        ' Other text not in the list keeps the combo's default handling.
        If e.InvalidText = "" Then
            e.RetainFocus = False

        End If
    End Sub

    Private Sub PrintScreenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NamePrintScreenButton.Click, ActivityPrintScreenButton.Click


        ' The form is prepared for printing first; the printer is then set by name from the
        ' Setup/Options choice.
        PrintUltraForm(Me)
        UltraPD.PrinterSettings.PrinterName = gPrinterName

        ' IsValid is False when no printer of that name is installed on this computer, so the
        ' preview is not shown.
        If UltraPD.PrinterSettings.IsValid = False Then

            MsgBox("The designated printer '" & gPrinterName & "' is not valid on this computer.  Please change your printer settings by using the Setup/Options tab.", MsgBoxStyle.Exclamation, "Invalid Printer")
            Exit Sub


        End If

        UltraPrintPreviewDialog1.Document = UltraPD
        UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
        UltraPrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub LookupResultsLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LookupResultsLabel.DoubleClick
        ' Double-clicking the label reloads the web settings and rebuilds the upgrade message on
        ' demand.
        Utility.GetWebSettings("http://www.software.example/mars/mars.xml")
        Me.UpgradeLabel.Text = BuildWebMessage()
        ' An empty message hides the upgrade link.
        If Me.UpgradeLabel.Text.Length < 1 Then Me.UpgradeLink.Visible = False
    End Sub

    Private Sub MainForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = ChrW(Keys.Escape) Then

            ' Escape reloads the current record by its ID, but only when the matching tab is
            ' active and an ID above 0 is set.
            If MainTabControl.ActiveTab.Key = "Name" And gNameID > 0 Then
                GetName(gNameID)
                e.Handled = True
            End If

            If MainTabControl.ActiveTab.Key = "Activity" And gActivityID > 0 Then
                GetActivity(gActivityID, False)
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub UpdateActivityGrid()
        ' UpdateData commits the grid's pending cell edit to its data source before the save, so
        ' that edit is not lost.
        SetupActivityOnlyGrid.UpdateData()
        theCategory.UpdateCategoryOnlyUpdateableDS()
        ' Both data sets are reloaded because categories feed the activity and the membership
        ' lists.
        theCategory.CategoryDS()
        theCategory.MemberCategoryDS()
        LoadActivityCodes()
    End Sub

    Private Sub UpdateActivityTypeGrid()
        SetupActivityTypeOnlyGrid.UpdateData()
        ' Only CategoryDS is reloaded here, since activity types appear only in activity lists.
        theCategory.UpdateCategoryTypeOnlyUpdateableDS()
        theCategory.CategoryDS()
        LoadActivityCodes()
    End Sub

    Private Sub UpdateParticipationGrid()
        ' Same order as the other grids: commit the edit, save, reload, rebind.
        ParticipationGrid.UpdateData()
        theParticipation.UpdateParticipation()
        theParticipation.ParticipationDS()
        LoadParticipationCodes()
    End Sub

    Private Sub UpdateAccountGrid()
        AccountGrid.UpdateData()
        theAccount.UpdateAccount()
        theAccount.AccountDS()
        LoadAccounts()
    End Sub

    Private Sub UpdateRelationshipGrid()
        RelationshipGrid.UpdateData()
        theRelationship.UpdateRelationship()
        theRelationship.RelationshipDS()
        LoadRelationships()
    End Sub

    Private Sub UpdateUserGrid()
        ' User rows are saved without a reload or rebind.
        UserGrid.UpdateData()
        theUser.UpdateUsers()
    End Sub

    ''' <summary>
    ''' Both IDs start at 0. The Escape handler treats 0 as no current record.
    ''' </summary>
    Private Property gNameID As Long
    Private Property gActivityID As Long
End Class
