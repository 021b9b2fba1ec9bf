' Loads and saves rows of the Activity table through OLE DB data adapters. Each adapter is paired
' with its own DataSet field, so a load method and its matching Update method work on the same
' table object. OneActivityDS, NameActivityDS and EmptyActivityDS fill a field DataSet and hand it
' to the caller, and UpdateOneActivity, UpdateNameActivity and UpdateEmptyActivity later write the
' caller's edits back, so each load must run before its update. NameActivityDS builds its commands
' by hand and relies on the RowUpdated handler to copy each new autonumber into inserted rows. The
' expanded methods and CreateActivity use local objects, returning a read-only joined view or a
' freshly inserted ActivityID.
Imports System.Data.OleDb
Public Class Activity
	''' <summary>
	''' Shared by every method. Adapters open and close it themselves around Fill and Update when it
	''' is closed, while CreateActivity opens it explicitly. Its ConnectionString can only be
	''' reassigned while it is closed.
	''' </summary>
	Dim conn As New OleDbConnection
	Dim da As New OleDbDataAdapter()
	Dim ds As New DataSet
	''' <summary>
	''' Declared WithEvents so daName_RowUpdated receives its RowUpdated events; only NameActivityDS
	''' gives it commands.
	''' </summary>
	Private WithEvents daName As New OleDbDataAdapter()
	Dim dsName As New DataSet
	Dim daOneActivity As New OleDbDataAdapter()
	Dim dsOneActivity As New DataSet
	Dim daEmpty As New OleDbDataAdapter()
	Dim dsEmpty As New DataSet
	
	Public Function ActivityDS() As DataSet
    Dim sCommand As String
    Dim cmCommand As New OleDbCommand
    Dim cb As OleDbCommandBuilder
    'DO THE MASTER RESULTS
    sCommand = "select * from Activity order by ActivityID "
    conn.ConnectionString = Utility.MARSConnectionString

    ' Clearing the field DataSet first keeps repeated calls from leaving earlier rows in the
    ' returned table.
    ds.Clear()

    cmCommand.Connection = conn
    cmCommand.CommandText = sCommand
    cmCommand.CommandType = CommandType.Text

    da.SelectCommand = cmCommand

    ' The builder derives insert, update and delete statements from the select's schema and needs
    ' the table's primary key in the result to build update and delete. Bracket quoting lets
    ' column names that are SQL keywords, such as Count, appear in the generated statements.
    cb = New OleDbCommandBuilder(da)
    cb.QuotePrefix = "["
    cb.QuoteSuffix = "]"

    da.InsertCommand = cb.GetInsertCommand
    da.DeleteCommand = cb.GetDeleteCommand
    da.UpdateCommand = cb.GetUpdateCommand

    da.Fill(ds, "Activity")
    Return ds
	End Function

	Public Function OneActivityDS(ByVal ActivityID As Long) As DataSet
    Dim sCommand As String
    Dim cmCommand As New OleDbCommand
    Dim cb As OleDbCommandBuilder
    ' The ID is concatenated into the text, so the table comes back empty when no activity has
    ' that ActivityID.
    sCommand = "select * from Activity where ActivityID = " & ActivityID
    conn.ConnectionString = Utility.MARSConnectionString

    dsOneActivity.Clear()

    cmCommand.Connection = conn
    cmCommand.CommandText = sCommand
    cmCommand.CommandType = CommandType.Text

    daOneActivity.SelectCommand = cmCommand
		
    cb = New OleDbCommandBuilder(daOneActivity)
    cb.QuotePrefix = "["
    cb.QuoteSuffix = "]"

    daOneActivity.InsertCommand = cb.GetInsertCommand
    daOneActivity.DeleteCommand = cb.GetDeleteCommand
    daOneActivity.UpdateCommand = cb.GetUpdateCommand

    daOneActivity.Fill(dsOneActivity, "Activity")

    ' Rows the caller adds to this table start with Count, Hours and Amount at 0 instead of null.
    dsOneActivity.Tables("Activity").Columns("Count").DefaultValue = 0
    dsOneActivity.Tables("Activity").Columns("Hours").DefaultValue = 0
    dsOneActivity.Tables("Activity").Columns("Amount").DefaultValue = 0

    Return dsOneActivity
	End Function

    ''' <summary>
    ''' Loads one name's activities, newest date first and, for equal dates, highest ActivityID
    ''' first. It attaches hand-written insert, update and delete commands that run only later, when
    ''' UpdateNameActivity calls Update.
    ''' </summary>
    Public Function NameActivityDS(ByVal NameID As Long) As DataSet
        Dim sCommand As String
        conn.ConnectionString = Utility.MARSConnectionString

        dsName.Clear()

        ''create the 4 commands
        Dim cmInsert As New OleDbCommand
        Dim cmUpdate As New OleDbCommand
        Dim cmDelete As New OleDbCommand
        Dim cmSelect As New OleDbCommand

        'this is the SQL expanded for detailed vies
        sCommand = "select ActivityID, NameKey, ActivityDate, ActivityCategory, " & _
                    " Participation, [ActivityInformation], Count, Hours, " & _
                    "Amount, [LookupFlag], CategoryType  " & _
                    " from Activity INNER JOIN Category ON Activity.ActivityCategory = Category.Category " & _
                    " where NameKey = " & NameID & _
                    " order by ActivityDate DESC, ActivityID DESC "

        cmSelect.Connection = conn
        cmInsert.Connection = conn
        cmUpdate.Connection = conn
        cmDelete.Connection = conn

        cmInsert.CommandType = CommandType.Text
        cmUpdate.CommandType = CommandType.Text
        cmDelete.CommandType = CommandType.Text

        ''SELECT command
        cmSelect.CommandType = CommandType.Text
        ' The INNER JOIN drops any activity whose ActivityCategory has no matching Category row,
        ' so such activities are neither shown nor edited through this DataSet.
        cmSelect.CommandText = sCommand
        ''DO THE MASTER RESULTS

        '' insert, update, delete commands
        With cmInsert
            ' OLE DB binds parameters by position, not by name, so the order of the Add calls must
            ' follow the order of the @ placeholders. The last argument of each parameter names
            ' the DataTable column its value is read from. Amount is not in this insert, so new
            ' rows get whatever the database supplies for it.
            .CommandText = "INSERT INTO Activity " & _
                            "(NameKey,  ActivityDate , ActivityCategory , Participation , " & _
                            "[ActivityInformation], [Count] , Hours , " & _
                            "[LookupFlag] ) " & _
                            "VALUES (@NameKey, @ActivityDate, @ActivityCategory, @Participation, @ActivityInformation, @Count, @Hours, @LookupFlag)"

            With .Parameters
                .Add(New OleDbParameter("@NameKey", OleDbType.Integer, 8, "NameKey"))
                .Add(New OleDbParameter("@ActivityDate", OleDbType.Date, 4, "ActivityDate"))
                .Add(New OleDbParameter("@ActivityCategory", OleDbType.VarChar, 10, "ActivityCategory"))
                .Add(New OleDbParameter("@Participation", OleDbType.VarChar, 10, "Participation"))
                .Add(New OleDbParameter("@ActivityInformation", OleDbType.VarChar, 255, "ActivityInformation"))
                .Add(New OleDbParameter("@Count", OleDbType.Integer, 8, "Count"))
                .Add(New OleDbParameter("@Hours", OleDbType.Double, 8, "Hours"))
                .Add(New OleDbParameter("@LookupFlag", OleDbType.VarChar, 1, "LookupFlag"))
            End With
        End With

        With cmUpdate
            ' NameKey is not in the SET list, so an update never moves an activity to another
            ' name.
            .CommandText = "UPDATE [Activity] SET [ActivityDate] = @ActivityDate , " & _
                            "[ActivityCategory] = @ActivityCategory , [Participation] = @Participation , [ActivityInformation] = @ActivityInformation, " & _
                            "[Count] = @Count , [Hours] = @Hours , [LookupFlag] = @LookupFlag  WHERE ActivityID =  @ActivityID "
            With .Parameters
                .Add(New OleDbParameter("@ActivityDate", OleDbType.Date, 4, "ActivityDate"))
                .Add(New OleDbParameter("@ActivityCategory", OleDbType.VarChar, 10, "ActivityCategory"))
                .Add(New OleDbParameter("@Participation", OleDbType.VarChar, 10, "Participation"))
                .Add(New OleDbParameter("@ActivityInformation", OleDbType.VarChar, 255, "ActivityInformation"))
                .Add(New OleDbParameter("@Count", OleDbType.Integer, 8, "Count"))
                .Add(New OleDbParameter("@Hours", OleDbType.Double, 8, "Hours"))
                .Add(New OleDbParameter("@LookupFlag", OleDbType.VarChar, 1, "LookupFlag"))
                ' ActivityID is added last because it fills the WHERE placeholder, the final one
                ' in the text.
                .Add(New OleDbParameter("@ActivityID", OleDbType.Integer, 8, "ActivityID"))
            End With
        End With

        With cmDelete
            .CommandText = "DELETE FROM  Activity WHERE ActivityID = @ActivityID "
            With .Parameters
                .Add(New OleDbParameter("@ActivityID", OleDbType.Integer, 8, "ActivityID"))
            End With
        End With

        daName.SelectCommand = cmSelect
        daName.InsertCommand = cmInsert
        daName.UpdateCommand = cmUpdate
        daName.DeleteCommand = cmDelete

        daName.Fill(dsName, "Activity")

        ' Rows added to this table take this NameID as their NameKey, which the insert command
        ' then writes.
        dsName.Tables("Activity").Columns("NameKey").DefaultValue = NameID

        Return dsName
        End Function

    ''' <summary>
    ''' Returns a new DataSet on each call, with a table named SearchTable and no insert, update or
    ''' delete commands, so it serves only for reading.
    ''' </summary>
    Public Function NameActivityExpandedDS(ByVal NameID As Long) As DataSet
        Dim sCommand As String
        conn.ConnectionString = Utility.MARSConnectionString
        Dim cm As OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet

        'this is the SQL expanded for detailed vies
        sCommand = "SELECT Activity.*, Name.*, AccountNumber.Description AS AccountDescription, " & _
                  "Participation.Description AS ParticipationDescription, " & _
                   "CategoryType.Description AS ActivityTypeDescription, " & _
                   "Category.Description as CategoryDescription, " & _
                   "Category.StartDate, Category.MaximumCapacity, " & _
                   "Category.Comments " & _
                   "FROM ((((Activity " & _
                   "LEFT JOIN AccountNumber ON " & _
                   "Activity.AccountNumber = AccountNumber.AccountNumber) " & _
                   "LEFT JOIN Name ON " & _
                   "Activity.NameKey = Name.NameID) " & _
                   "LEFT JOIN Category ON " & _
                   "Activity.ActivityCategory = Category.Category) " & _
                   "LEFT JOIN Participation ON " & _
                   "Activity.Participation = Participation.Participation) " & _
                   "LEFT JOIN CategoryType ON " & _
                   "Category.CategoryType = CategoryType.CategoryType " & _
                   ""

        ' Each LEFT JOIN keeps the activity even when its account, name, category, participation
        ' or category type has no match, leaving those columns null. The filter is appended after
        ' the joins, and the result is sorted oldest first.
        sCommand &= " where Activity.NameKey = " & NameID & _
                 " order by ActivityDate, ActivityID "

        cm = New OleDbCommand
        cm.Connection = conn
        cm.CommandText = sCommand
        cm.CommandType = CommandType.Text

        da.SelectCommand = cm

        da.Fill(ds, "SearchTable")

        Return ds
    End Function
    ''' <summary>
    ''' Runs the same joined query as NameActivityExpandedDS without the NameKey filter, so
    ''' activities of all names are returned.
    ''' </summary>
    Public Function ActivityExpandedDS() As DataSet
        Dim sCommand As String
        conn.ConnectionString = Utility.MARSConnectionString
        Dim cm As OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet

        'this is the SQL expanded for detailed vies
        sCommand = "SELECT Activity.*, Name.*, AccountNumber.Description AS AccountDescription, " & _
                  "Participation.Description AS ParticipationDescription, " & _
                   "CategoryType.Description AS ActivityTypeDescription, " & _
                   "Category.Description as CategoryDescription, " & _
                   "Category.StartDate, Category.MaximumCapacity, " & _
                   "Category.Comments " & _
                   "FROM ((((Activity " & _
                   "LEFT JOIN AccountNumber ON " & _
                   "Activity.AccountNumber = AccountNumber.AccountNumber) " & _
                   "LEFT JOIN Name ON " & _
                   "Activity.NameKey = Name.NameID) " & _
                   "LEFT JOIN Category ON " & _
                   "Activity.ActivityCategory = Category.Category) " & _
                   "LEFT JOIN Participation ON " & _
                   "Activity.Participation = Participation.Participation) " & _
                   "LEFT JOIN CategoryType ON " & _
                   "Category.CategoryType = CategoryType.CategoryType " & _
                   ""

        sCommand &= " order by ActivityDate, ActivityID "

        cm = New OleDbCommand
        cm.Connection = conn
        cm.CommandText = sCommand
        cm.CommandType = CommandType.Text

        da.SelectCommand = cm

        da.Fill(ds, "SearchTable")

        Return ds
    End Function
    ''' <summary>
    ''' Returns True only when every remaining row passed validation and the update raised no
    ''' exception. On incomplete rows or a logged failure, the function ends without assignment and
    ''' yields the Boolean default False.
    ''' </summary>
    Public Function UpdateNameActivity() As Boolean
        ''first check if everything is ok before submitting to db
        Dim r As DataRow
        Dim Incomplete As Boolean
        ' Deleted rows are skipped because reading their field values throws. Incomplete ends up
        ' True when any remaining row lacks a category, participation or date.
        For Each r In dsName.Tables("Activity").Rows
            If r.RowState <> DataRowState.Deleted Then
                If IsDBNull(r("ActivityCategory")) Or IsDBNull(r("Participation")) Or IsDBNull(r("ActivityDate")) Then
                    Incomplete = True
                End If
            End If

        Next

        ' Validation is all-or-nothing: one incomplete row blocks saving every pending change.
        ' Because Update is not called, those changes stay in dsName for the user to correct.
        If Incomplete = True Then
            MsgBox("Your last changes to the activity transactions were incomplete " & _
                   "and have NOT been saved.  Each transaction must have a date, activity, and participation code.", MsgBoxStyle.Exclamation, _
                   "Incomplete Activity Transaction(s)")
        Else
            Try
                If dsName.HasChanges Then
                    ' Update runs the delete, insert or update command for each changed row
                    ' according to its RowState, raising RowUpdated after each one. If an
                    ' exception stops it partway, the rows already sent remain written to the
                    ' database.
                    daName.Update(dsName.Tables("Activity"))
                End If
                UpdateNameActivity = True
            Catch ex As Exception
                Utility.PostErrorLog("A101", "Unable to update activity: " & ex.Message, "Activity", "UpdateNameActivity")
            End Try
        End If
    End Function

    Private Sub daName_RowUpdated(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatedEventArgs) Handles daName.RowUpdated
        Dim iID As Integer = 0
        Dim cm As New OleDbCommand("SELECT @@IDENTITY", conn)
        If e.StatementType = StatementType.Insert Then
            ' For example, if the database gave the new record autonumber 57, the DataTable row's
            ' ActivityID becomes 57, replacing whatever value the row held before.
            iID = cm.ExecuteScalar
            e.Row!ActivityID = iID
        End If
    End Sub
    ''' <summary>
    ''' Saves the caller's edits to the table from OneActivityDS. It returns True on success; when
    ''' Update throws, it logs the error and returns the Boolean default False.
    ''' </summary>
    Public Function UpdateOneActivity() As Boolean
        Try
            daOneActivity.Update(dsOneActivity.Tables("Activity"))
            Return True
        Catch ex As Exception
            Utility.PostErrorLog("A102", "Unable to update activity record: " & ex.Message, "Activity", "UpdateOneActivity")
        End Try
    End Function
    Public Function CreateActivity() As Long
        'this function is called when adding a new activity from the start page
        'it immediately create a new activity by passing default values
        'for the required fields (count, hours, amount), then it gets the
        'activity back and returns the activityID to be used
        Dim sCommand As String
        Dim cmCommand As OleDbCommand
        Dim ActivityID As Long
        conn.ConnectionString = Utility.MARSConnectionString
        ' The connection is opened explicitly so the insert and the @@IDENTITY query run on the
        ' same session. The Finally block closes it even if either command throws.
        conn.Open()
        Try
            ' Only Count, Hours, Amount and LookupFlag are given, so the new row has no NameKey,
            ' date or category until they are set by a later update.
            sCommand = "insert into Activity ([Count], Hours, Amount, [LookupFlag]) values (1, 0, 0, 'Y')"
            cmCommand = New OleDbCommand
            cmCommand.Connection = conn
            cmCommand.CommandText = sCommand
            cmCommand.CommandType = CommandType.Text
            cmCommand.ExecuteNonQuery()

            ''retrieve new activity id
            sCommand = "Select @@IDENTITY"
            cmCommand.CommandText = sCommand
            ' ExecuteScalar returns the first column of the first row, here the autonumber of the
            ' row just inserted, which is converted to Long on assignment.
            ActivityID = cmCommand.ExecuteScalar
        Finally
            conn.Close()
        End Try

        Return ActivityID
    End Function
    Public Function EmptyActivityDS() As DataSet
		Dim sCommand As String
        Dim cmCommand As OleDbCommand
        Dim cb As OleDbCommandBuilder
		'DO THE MASTER RESULTS
		sCommand = "select * from [Activity] where 1 = 2"
		conn.ConnectionString = Utility.MARSConnectionString
		
		dsEmpty.Clear()

        cmCommand = New OleDbCommand
        cmCommand.Connection = conn
        cmCommand.CommandText = sCommand
        cmCommand.CommandType = CommandType.Text

        daEmpty.SelectCommand = cmCommand

        cb = New OleDbCommandBuilder(daEmpty)
        cb.QuotePrefix = "["
        cb.QuoteSuffix = "]"

        daEmpty.InsertCommand = cb.GetInsertCommand
        daEmpty.DeleteCommand = cb.GetDeleteCommand
        daEmpty.UpdateCommand = cb.GetUpdateCommand

        ' The table name EmptyActivity must match the name UpdateEmptyActivity looks up.
        daEmpty.Fill(dsEmpty, "EmptyActivity")

        Return dsEmpty
	End Function
	
	''' <summary>
	''' Only an OleDbException is caught and logged here; any other exception reaches the caller.
	''' The function returns True after a successful Update and False after a logged failure.
	''' </summary>
	Public Function UpdateEmptyActivity() As Boolean
		Try
			daEmpty.Update(dsEmpty.Tables("EmptyActivity"))
			Return True
        Catch ex As OleDbException
            Utility.PostErrorLog("A103", "Unable to update activity: " & ex.Message, "Activity", "UpdateEmptyActivity")
		End Try
	End Function
	
End Class
