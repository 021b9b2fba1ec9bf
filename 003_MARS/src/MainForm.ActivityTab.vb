Option Strict Off
Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '========================================================================
    '                   ACTIVITY TAB ROUTINES
    '========================================================================

    ''' <summary>The Activity tab's controls, each under the [Activity] column it shows.</summary>
    Private Function ActivityControls() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From { _
            {"ActivityID", ActivityIDBox}, {"ActivityBatch", BatchBox}, {"ActivityDate", ActivityDateCombo}, _
            {"NameKey", ActivityNameIDBox}, {"ActivityCategory", ActivityCombo}, {"Participation", ParticipationCombo}, _
            {"Amount", AmountBox}, {"Count", CountBox}, {"Hours", HoursBox}, _
            {"ActivityInformation", PaymentInfoBox}, {"Comments", CommentsBox}, _
            {"AccountNumber", AccountNoBox}, {"LookupFlag", ActivityLookupCombo}}
    End Function

    ''' <summary>
    ''' Opens an activity on the tab from storage, in "View" mode. Flag True first saves the
    ''' activity being viewed; Esc passes False, so its unsaved edits are dropped. Batch entry ends.
    ''' An ID with no record (0 included) leaves the tab empty and gActivityID at 0.
    ''' </summary>
    Private Sub GetActivity(ByVal ActivityID As Long, ByVal Flag As Boolean)
        Try
            If Flag Then UpdateActivity()
            If EndBatchButton.Enabled Then EndBatchButton_Click(EndBatchButton, EventArgs.Empty)
            myActivityDS = theActivity.OneActivityDS(ActivityID)
            myActivityTable = myActivityDS.Tables("Activity")
            Dim Found As Boolean = myActivityTable.Rows.Count > 0
            For Each f As KeyValuePair(Of String, Object) In ActivityControls()
                f.Value.Value = If(Found, myActivityTable.Rows(0)(f.Key), DBNull.Value)
            Next
            ActivityNameIDBox_Leave(ActivityNameIDBox, EventArgs.Empty)
            gActivityID = If(Found, ActivityID, 0)
            gActivityMode = "View"
            Dim Place As Integer = FindActivity(gActivityID)
            ActivityRecordNavigator.Index = If(Place < 0, ActivityRecordNavigator.Count, Place)
        Catch ex As Exception
            PostErrorLog("M970", "Unable to open activity: " & ex.Message, "MainForm", "GetActivity")
        End Try
    End Sub

    ''' <summary>Writes the tab's controls back to the activity opened and saves it.</summary>
    Private Sub UpdateActivity()
        If gActivityID = 0 OrElse myActivityTable Is Nothing OrElse myActivityTable.Rows.Count = 0 Then Exit Sub
        Try
            Dim row As DataRow = myActivityTable.Rows(0)
            For Each f As KeyValuePair(Of String, Object) In ActivityControls()
                Select Case f.Key
                    Case "ActivityID"
                    Case "NameKey"
                        SetRowField(row, f.Key, CLng(Val(ActivityNameIDBox.Text)))
                    Case Else
                        SetRowField(row, f.Key, f.Value.Value)
                End Select
            Next
            theActivity.UpdateOneActivity()
        Catch ex As Exception
            PostErrorLog("M971", "Unable to update activity: " & ex.Message, "MainForm", "UpdateActivity")
        End Try
    End Sub

    ''' <summary>
    ''' The navigator steps through every activity in ID order: they are counted again, and the
    ''' place of ActivityID among them is returned, or -1.
    ''' </summary>
    Private Function FindActivity(ByVal ActivityID As Long) As Integer
        ActivityDS = theActivity.ActivityDS()
        Dim Rows As DataRowCollection = ActivityDS.Tables("Activity").Rows
        ActivityRecordNavigator.Count = Rows.Count
        For i As Integer = 0 To Rows.Count - 1
            If Rows(i)("ActivityID") = ActivityID Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Empties the tab for the next activity of the batch ("New" mode), keeping the batch ID; it
    ''' starts as CreateActivity starts one, dated today. The navigator stands after the last.
    ''' </summary>
    Private Sub NewActivity()
        For Each f As KeyValuePair(Of String, Object) In ActivityControls()
            If f.Key <> "ActivityBatch" Then f.Value.Value = DBNull.Value
        Next
        ActivityNameDisplayBox.Text = ""
        ActivityDateCombo.Value = Today
        CountBox.Value = 1
        ActivityLookupCombo.Value = "Y"
        gActivityID = 0
        gActivityMode = "New"
        FindActivity(0)
        ActivityRecordNavigator.Index = ActivityRecordNavigator.Count
    End Sub

    Private Sub ActivityRecordNavigator_OnNavigate(ByVal RecordIdentifer As Integer) Handles ActivityRecordNavigator.OnNavigate
        GetActivity(ActivityDS.Tables("Activity").Rows(RecordIdentifer)("ActivityID"), True)
    End Sub

    Private Sub TransIDLookupBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TransIDLookupBox.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        If FindActivity(Val(TransIDLookupBox.Text)) < 0 Then
            MsgBox("There is no activity with the ID '" & TransIDLookupBox.Text & "'.", MsgBoxStyle.Exclamation, "Activity ID Lookup")
            Exit Sub
        End If
        GetActivity(Val(TransIDLookupBox.Text), True)
    End Sub

    ''' <summary>Batch entry: the viewed activity is saved and the tab emptied for new activities under a new batch ID.</summary>
    Private Sub StartBatchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBatchButton.Click
        UpdateActivity()
        BatchBox.Text = MakeBatchID()
        SetBatchEntry(True)
        NewActivity()
        ActivityDateCombo.Focus()
    End Sub

    ''' <summary>The batch's ID stays shown as the last batch; an activity not saved with Save / New is dropped.</summary>
    Private Sub EndBatchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndBatchButton.Click
        LastBatchIDBox.Text = BatchBox.Text
        SetBatchEntry(False)
        GetActivity(0, False)
    End Sub

    Private Sub SetBatchEntry(ByVal Entering As Boolean)
        StartBatchButton.Enabled = Not Entering
        EndBatchButton.Enabled = Entering
        AddNewButton1.Enabled = Entering
        AddNewButton2.Enabled = Entering
    End Sub

    ''' <summary>Every activity of a batch carries its ID: one emptied during batch entry is made again.</summary>
    Private Sub BatchBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BatchBox.Leave
        If EndBatchButton.Enabled AndAlso BatchBox.Text.Trim = "" Then BatchBox.Text = MakeBatchID()
    End Sub

    ''' <summary>
    ''' Saves the activity on the tab as a new record, brings the name's membership up to date when
    ''' its participation makes or renews a member, and empties the tab for the next one. Each
    ''' activity must have a date, an existing name, an activity and a participation code.
    ''' </summary>
    Private Sub AddNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewButton1.Click, AddNewButton2.Click
        Dim NameID As Long = Val(ActivityNameIDBox.Text)
        Try
            If IsDBNull(ActivityDateCombo.Value) OrElse ActivityCombo.Value & "" = "" OrElse ParticipationCombo.Value & "" = "" _
            OrElse Not theName.GetName(NameID) Then
                MsgBox("This activity is incomplete and has NOT been saved.  Each activity must have a date, " & _
                       "the ID of a name, an activity and a participation code.", MsgBoxStyle.Exclamation, "Incomplete Activity")
                Exit Sub
            End If

            Dim NewTable As DataTable = theActivity.EmptyActivityDS().Tables("EmptyActivity")
            Dim row As DataRow = NewTable.NewRow
            For Each f As KeyValuePair(Of String, Object) In ActivityControls()
                If f.Key <> "ActivityID" Then SetRowField(row, f.Key, f.Value.Value)
            Next
            row("NameKey") = NameID
            NewTable.Rows.Add(row)
            theActivity.UpdateEmptyActivity()
            UpdateMembership(NameID, ActivityDateCombo.Value, ProcessFlag())

            LastNameIDBox.Text = NameID
            LastBatchIDBox.Text = BatchBox.Text
            NewActivity()
            ActivityDateCombo.Focus()
        Catch ex As Exception
            PostErrorLog("M972", "Unable to save new activity: " & ex.Message, "MainForm", "AddNewButton")
        End Try
    End Sub

    ''' <summary>The chosen participation's process flag: "N" new member, "R" renew member, or "".</summary>
    Private Function ProcessFlag() As String
        If ParticipationCombo.SelectedRow Is Nothing Then Return ""
        Return ParticipationCombo.SelectedRow.Cells("ProcessFlag").Value & ""
    End Function

    ''' <summary>
    ''' With local option 4 on, a new-member or renewal activity brings the name's membership up to
    ''' date by the Membership setup, and makes it Active. A new member starts from the activity date
    ''' (joining then, unless a join date is already there); a renewal runs on from the expiration
    ''' date, and a name with none starts as a new member.
    ''' </summary>
    Private Sub UpdateMembership(ByVal NameID As Long, ByVal ActivityDate As Date, ByVal Flag As String)
        If GetOption(LocalSetting.DatabaseOptions.doUpdateMSNewActivity, theLocalSetting.LocalOptions) = 0 Then Exit Sub
        If Flag <> "N" And Flag <> "R" Then Exit Sub
        MembershipNameDS = theName.MembershipNameDS(NameID)
        Dim row As DataRow = MembershipNameDS.Tables("MARSName").Rows(0)
        If Flag = "R" And Not IsDBNull(row("ExpirationDate")) Then
            row("MembershipDate") = RenewalStartDate(row("ExpirationDate"), ActivityDate, False)
            row("ExpirationDate") = RenewalEndDate(row("ExpirationDate"), ActivityDate, False)
        Else
            row("MembershipDate") = MembershipStartDate(ActivityDate)
            row("ExpirationDate") = MembershipEndDate(row("MembershipDate"))
            If IsDBNull(row("JoinDate")) Then row("JoinDate") = row("MembershipDate")
        End If
        row("MembershipStatus") = "Active"
        theName.UpdateMembershipName()
        ' The Name tab saves against the values it loaded: the name open there is loaded again.
        If NameID = gNameID Then GetName(NameID)
    End Sub

    ''' <summary>
    ''' The participation's membership check, on a new activity with local option 3 on: a new member
    ''' who is already an active member on the activity date, or a renewal for a name that has never
    ''' been a member, is pointed out.
    ''' </summary>
    Private Sub ParticipationCombo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParticipationCombo.Leave, ActivityDateCombo.Leave
        If gActivityMode <> "New" OrElse GetOption(LocalSetting.DatabaseOptions.doWarnMSStatusNewActivity, theLocalSetting.LocalOptions) = 0 Then Exit Sub
        If IsDBNull(ActivityDateCombo.Value) OrElse Not theName.GetName(Val(ActivityNameIDBox.Text)) Then Exit Sub
        Dim Who As String = Trim(theName.FirstName & " " & theName.LastName)
        If ProcessFlag() = "N" And theName.MembershipStatus = "Active" And theName.ExpirationDate >= ActivityDateCombo.Value Then
            MsgBox(Who & " is already an active member; the membership expires on " & theName.ExpirationDate & ".", MsgBoxStyle.Exclamation, "Membership Status")
        ElseIf ProcessFlag() = "R" And theName.MembershipStatus = "" Then
            MsgBox(Who & " is not a member, so there is no membership to renew.", MsgBoxStyle.Exclamation, "Membership Status")
        End If
    End Sub

    ''' <summary>The activity code carries its account number into the tab.</summary>
    Private Sub ActivityCombo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivityCombo.Leave
        If ActivityCombo.SelectedRow IsNot Nothing Then AccountNoBox.Text = ActivityCombo.SelectedRow.Cells("AccountNumber").Value & ""
    End Sub

    Private Sub ActivityNameIDBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivityNameIDBox.Leave
        theName.GetName(Val(ActivityNameIDBox.Text))
        ActivityNameDisplayBox.Text = Trim(theName.FirstName & " " & theName.LastName)
    End Sub

    ''' <summary>The number is selected on entering, so typing replaces it.</summary>
    Private Sub NumberBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountBox.Enter, CountBox.Enter, HoursBox.Enter
        sender.SelectAll()
    End Sub

    Private Sub LookupNameBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LookupFirstNameBox.KeyPress, LookupLastNameBox.KeyPress
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        e.Handled = True
        LookupNameBox_Leave(sender, e)
    End Sub

    ''' <summary>The quick name lookup: names whose first and last names start as typed.</summary>
    Private Sub LookupNameBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LookupFirstNameBox.Leave, LookupLastNameBox.Leave
        If LookupFirstNameBox.Text.Trim = "" And LookupLastNameBox.Text.Trim = "" Then Exit Sub
        NameLookupGrid.SetDataBinding(theName.MARSNameDS(LookupFirstNameBox.Text.Trim, LookupLastNameBox.Text.Trim), "LookupName")
    End Sub

    Private Sub NameLookupGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles NameLookupGrid.DoubleClickRow
        ActivityNameIDBox.Text = e.Row.Cells("NameID").Value & ""
        ActivityNameIDBox_Leave(ActivityNameIDBox, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A new name for the activity, opened on the Name tab to be filled in. A new activity takes
    ''' it on coming back (the tab handler gives it the Name tab's name); an opened one takes it now.
    ''' </summary>
    Private Sub ActivityNewNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivityNewNameButton.Click
        Dim NewID As Long = theName.CreateName()
        InitializeName(NewID)
        ActivityNameIDBox.Text = IIf(gActivityMode = "New", "", NewID)
        ActivityNameDisplayBox.Text = ""
        MainTabControl.ActiveTab = MainTabControl.Tabs("Name")
    End Sub

    ''' <summary>
    ''' The open activity, saved, merged with its name (the Lookup tab's activity records) as the
    ''' Lookup tab merges its results.
    ''' </summary>
    Private Sub MergeActivityButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeActivityButton.Click
        If gActivityID = 0 Then Exit Sub
        UpdateActivity()
        Dim Found As New DataView(theActivity.NameActivityExpandedDS(Val(ActivityNameIDBox.Text)).Tables(0), "ActivityID = " & gActivityID, "", DataViewRowState.CurrentRows)
        MergeRecords(Found.ToTable(), 1)
    End Sub
End Class
