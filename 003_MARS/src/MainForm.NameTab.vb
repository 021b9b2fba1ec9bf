Option Strict Off
Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '========================================================================
    '                   NAME TAB ROUTINES
    '========================================================================

    ''' <summary>
    ''' Opens a name on the Name tab. An ID with no record (0 included) leaves the tab empty and
    ''' gNameID at 0.
    ''' </summary>
    Private Sub InitializeName(ByVal NameID As Long)
        GetName(NameID)
    End Sub

    ''' <summary>The Name tab's controls, each under the [Name] column it shows.</summary>
    Private Function NameControls() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From { _
            {"NameID", NameIDBox}, {"NameStatus", NameStatusCombo}, {"NameType", NameTypeBox}, _
            {"Honorific", HonorificBox}, {"FirstName", FirstNameBox}, {"LastName", LastNameBox}, _
            {"Title", TitleBox}, {"Company", CompanyBox}, {"StreetAddress", AddressBox}, _
            {"City", CityBox}, {"State", StateBox}, {"ZIP", ZipBox}, {"Country", CountryBox}, _
            {"MainPhone", HomePhoneBox}, {"AltPhone", WorkPhoneBox}, _
            {"MainEmail", MainEmailBox}, {"AltEmail", AltEmailBox}, _
            {"FormalGreeting", FormalBox}, {"InformalGreeting", InformalBox}, _
            {"MasterNameID", MasterIDBox}, {"MasterRelationship", RelationshipCombo}, _
            {"MembershipStatus", MembershipStatusCombo}, {"MembershipCategory", MemberCategoryCombo}, _
            {"JoinDate", JoinDateCombo}, {"MembershipDate", MembershipDateCombo}, {"ExpirationDate", ExpirationDateCombo}, _
            {"TextField1", NameTextField1Box}, {"TextField2", NameTextField2Box}, _
            {"DateField1", NameDateField1Box}, {"DateField2", NameDateField2Box}, _
            {"NameBatch", ImportBatchBox}, {"DateCreated", DateCreatedBox}, {"DateModified", DateEditedBox}}
    End Function

    ''' <summary>
    ''' Loads the name into the tab's controls and its activity, notes and associates grids, from
    ''' storage; edits not yet saved are dropped.
    ''' </summary>
    Private Sub GetName(ByVal NameID As Long)
        Try
            myName = theName.GetNameDS(NameID)
            myNameTable = myName.Tables("MARSName")
            Dim Found As Boolean = myNameTable.Rows.Count > 0
            For Each f As KeyValuePair(Of String, Object) In NameControls()
                f.Value.Value = If(Found, myNameTable.Rows(0)(f.Key), DBNull.Value)
            Next
            MasterIDBox_Leave(MasterIDBox, EventArgs.Empty)

            NameActivityGrid.SetDataBinding(theActivity.NameActivityDS(NameID), "Activity", True)
            NameNoteGrid.SetDataBinding(theNotes.NameNoteDS(NameID), "Notes", True)
            ' MasterNameID 0 marks every name that is no one's associate: with no name open there are none.
            Dim Associates As DataSet = theName.GetAssociatesDS(NameID)
            If Not Found Then Associates.Clear()
            NameAssociateGrid.SetDataBinding(Associates, "Associates", True)
            gNameID = If(Found, NameID, 0)
        Catch ex As Exception
            PostErrorLog("M950", "Unable to open name: " & ex.Message, "MainForm", "GetName")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the tab's controls back to the open name and saves it, then its activity, notes and
    ''' associates. Greetings left blank are built as ImportNames builds them.
    ''' </summary>
    Private Sub UpdateName()
        If gNameID = 0 OrElse myNameTable Is Nothing OrElse myNameTable.Rows.Count = 0 Then Exit Sub
        Try
            If InformalBox.Text.Trim = "" Then InformalBox.Text = BuildInformalGreeting(GetOption(LocalSetting.DatabaseOptions.doInformalSalutationHonLastName, theLocalSetting.LocalOptions), HonorificBox.Text, FirstNameBox.Text, LastNameBox.Text)
            If FormalBox.Text.Trim = "" Then FormalBox.Text = BuildFormalGreeting(HonorificBox.Text, FirstNameBox.Text, LastNameBox.Text)

            Dim row As DataRow = myNameTable.Rows(0)
            For Each f As KeyValuePair(Of String, Object) In NameControls()
                Select Case f.Key
                    Case "NameID", "DateCreated", "DateModified"
                    Case "MasterNameID"
                        SetRowField(row, f.Key, CLng(Val(MasterIDBox.Text)))
                    Case Else
                        SetRowField(row, f.Key, f.Value.Value)
                End Select
            Next
            theName.UpdateName()

            NameActivityGrid.UpdateData()
            theActivity.UpdateNameActivity()

            NameNoteGrid.UpdateData()
            ' A note is dated when it is first saved; the grid does not let the date be typed.
            Dim NoteTable As DataTable = CType(NameNoteGrid.DataSource, DataSet).Tables("Notes")
            For Each r As DataRow In NoteTable.Rows
                If r.RowState = DataRowState.Added AndAlso IsDBNull(r("PostedDate")) Then r("PostedDate") = Now
            Next
            theNotes.UpdateNameNote()

            NameAssociateGrid.UpdateData()
            theName.UpdateAssociates()
        Catch ex As Exception
            PostErrorLog("M951", "Unable to update name: " & ex.Message, "MainForm", "UpdateName")
        End Try
    End Sub

    ''' <summary>
    ''' Sets a column only when the value differs, so a name that was only viewed keeps its
    ''' modified date. An empty value is stored as null.
    ''' </summary>
    Private Sub SetRowField(ByVal row As DataRow, ByVal column As String, ByVal value As Object)
        If value Is Nothing OrElse (TypeOf value Is String AndAlso value = "") Then value = DBNull.Value
        If (row(column) & "") <> (value & "") Then row(column) = value
    End Sub

    Private Sub QuickLookupBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuickLookupBox.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        If Not theName.GetName(Val(QuickLookupBox.Text)) Then
            MsgBox("There is no name with the ID '" & QuickLookupBox.Text & "'.", MsgBoxStyle.Exclamation, "Name ID Lookup")
            Exit Sub
        End If
        UpdateName()
        InitializeName(Val(QuickLookupBox.Text))
    End Sub

    Private Sub NewNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNameButton.Click
        UpdateName()
        InitializeName(theName.CreateName())
    End Sub

    ''' <summary>
    ''' Deletes the open name with its activity and notes. A name ID in Trans To must be another
    ''' existing name; it takes over the activity before the delete.
    ''' </summary>
    Private Sub DeleteNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteNameButton.Click
        Try
            If gNameID = 0 Then Exit Sub
            Dim TransferToID As Long = Val(TransferToBox.Text)
            Dim sMsg As String = "Delete name ID " & gNameID & " (" & Trim(FirstNameBox.Text & " " & LastNameBox.Text) & ")"

            If TransferToBox.Text.Trim <> "" Then
                If TransferToID = gNameID OrElse Not theName.GetName(TransferToID) Then
                    MsgBox("The Trans To ID '" & TransferToBox.Text & "' is not another name.  Activity can only be transferred to an existing name.", MsgBoxStyle.Exclamation, "Delete Name")
                    Exit Sub
                End If
                sMsg &= " after moving its activity to name ID " & TransferToID & " (" & Trim(theName.FirstName & " " & theName.LastName) & ")?"
            Else
                sMsg &= " with its activity and notes?"
            End If
            If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Name") <> MsgBoxResult.Yes Then Exit Sub

            theName.DeleteName(gNameID, TransferToID)
            TransferToBox.Text = ""
            InitializeName(0)
        Catch ex As Exception
            PostErrorLog("M952", "Unable to delete name: " & ex.Message, "MainForm", "DeleteNameButton")
        End Try
    End Sub

    ''' <summary>The formal greeting and the mailing address, one line each, blank lines left out.</summary>
    Private Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        Dim CityLine As String = CityBox.Text & IIf(StateBox.Text <> "", ", " & StateBox.Text, "") & "  " & ZipBox.Text
        Dim Lines As String = ""
        For Each s As String In New String() {FormalBox.Text, CompanyBox.Text, AddressBox.Text, CityLine, CountryBox.Text}
            If s.Trim <> "" Then Lines &= s.Trim & vbCrLf
        Next
        If Lines <> "" Then Clipboard.SetText(Lines)
    End Sub

    ''' <summary>A new message in the desktop's mail program, to the main or the alternate address.</summary>
    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click, AltEmailButton.Click
        Try
            System.Diagnostics.Process.Start("mailto:" & IIf(sender Is AltEmailButton, AltEmailBox.Text, MainEmailBox.Text))
        Catch ex As Exception
            PostErrorLog("M953", "Unable to start a new e-mail message: " & ex.Message, "MainForm", "EmailButton")
        End Try
    End Sub

    Private Sub MasterIDBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MasterIDBox.Leave
        theName.GetName(Val(MasterIDBox.Text))
        MasterNameBox.Text = Trim(theName.FirstName & " " & theName.LastName)
    End Sub

    ''' <summary>The open name, saved, merged as the Lookup tab merges its results.</summary>
    Private Sub MergeNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeNameButton.Click
        If gNameID = 0 Then Exit Sub
        UpdateName()
        MergeRecords(myNameTable, Val(NameLabelNumberBox.Text))
    End Sub
End Class
