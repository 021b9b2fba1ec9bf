Imports System.Data.OleDb
Imports ADODB

''' <summary>
''' Each *DS method fills a member DataSet and adapter. The matching Update* method saves
''' whatever that DataSet holds, so it must follow the load it belongs to.
''' </summary>
Public Class MARSName
    ''' <summary>
    ''' One connection is shared by every method of this instance. Most methods reassign
    ''' ConnectionString, which is not allowed on an open connection. Any series left open via
    ''' ExecuteSQL or SQLReader with CloseConnection False must be closed before calling those
    ''' methods.
    ''' </summary>
    Public conn As New OleDbConnection

    Private daName As New OleDbDataAdapter
    Private dsName As New DataSet

    Private daLookup As New OleDbDataAdapter
    Private dsLookup As New DataSet

    Private WithEvents daAssoc As New OleDbDataAdapter
    Private dsAssoc As New DataSet

    Private WithEvents daImportNames As New OleDbDataAdapter
    Private dsImportNames As New DataSet

    Private daMembershipName As New OleDbDataAdapter
    Private dsMembershipName As New DataSet

    Public FirstName, LastName, MembershipStatus As String
    Public ExpirationDate As Date

    Public Function GetName(ByVal NameID As Long) As Boolean
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader


        conn.ConnectionString = MARSConnectionString
        conn.Open()

        theSQL = "select * from [Name] where NameID = " & NameID


        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read Then
            FirstName = dr.Item("FirstName") & ""
            LastName = dr.Item("LastName") & ""
            MembershipStatus = dr.Item("MembershipStatus") & ""
            Try
                ' A DBNull expiration date cannot convert to Date. 1/1/2000 is used instead,
                ' the same value as when no record is found.
                ExpirationDate = dr.Item("ExpirationDate")
            Catch ex As Exception
                ExpirationDate = #1/1/2000#
            End Try
            GetName = True
        Else
            FirstName = ""
            LastName = ""
            MembershipStatus = ""
            ExpirationDate = #1/1/2000#
        End If
        conn.Close()

    End Function


    Public Function GetNameDS(ByVal NameID As Long) As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim cb As OleDbCommandBuilder

        conn.ConnectionString = MARSConnectionString

        ' Clearing keeps the schema but drops old rows, so a refill does not merge with the
        ' previous record.
        dsName.Clear()


        theSQL = "select * from [Name] where NameID = " & NameID


        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        daName.SelectCommand = cmd
        cb = New OleDbCommandBuilder(daName)
        ' The builder quotes generated names with brackets, matching the bracketed [Name] used
        ' in the select.
        cb.QuotePrefix = "["
        cb.QuoteSuffix = "]"
        daName.InsertCommand = cb.GetInsertCommand()
        daName.DeleteCommand = cb.GetDeleteCommand()
        daName.UpdateCommand = cb.GetUpdateCommand()

        daName.Fill(dsName, "MARSName")

        Return dsName
    End Function

    Public Function MembershipNameDS(ByVal NameID As Long) As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim cb As OleDbCommandBuilder

        conn.ConnectionString = MARSConnectionString

        dsMembershipName.Clear()

        theSQL = "select * from [Name] where NameID = " & NameID

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        daMembershipName.SelectCommand = cmd
        cb = New OleDbCommandBuilder(daMembershipName)
        cb.QuotePrefix = "["
        cb.QuoteSuffix = "]"
        daMembershipName.InsertCommand = cb.GetInsertCommand()
        daMembershipName.DeleteCommand = cb.GetDeleteCommand()
        daMembershipName.UpdateCommand = cb.GetUpdateCommand()

        daMembershipName.Fill(dsMembershipName, "MARSName")

        Return dsMembershipName
    End Function


    Public Function ImportNamesDS() As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim cb As OleDbCommandBuilder

        conn.ConnectionString = MARSConnectionString

        dsImportNames.Clear()


        ' 1 = 2 returns no rows but still brings back the table schema. AddWithKey adds the
        ' primary key, which the command builder needs to produce the delete and update
        ' commands. Imported rows are then all new inserts.
        theSQL = "select * from [Name] where 1 = 2"

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        daImportNames.SelectCommand = cmd
        daImportNames.MissingSchemaAction = MissingSchemaAction.AddWithKey
        cb = New OleDbCommandBuilder(daImportNames)
        cb.QuotePrefix = "["
        cb.QuoteSuffix = "]"
        daImportNames.InsertCommand = cb.GetInsertCommand()
        daImportNames.DeleteCommand = cb.GetDeleteCommand()
        daImportNames.UpdateCommand = cb.GetUpdateCommand()

        daImportNames.Fill(dsImportNames, "ImportNames")

        Return dsImportNames

    End Function

    Public Function GetAssociatesDS(ByVal NameID As Long) As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim cb As OleDbCommandBuilder

        conn.ConnectionString = MARSConnectionString

        dsAssoc.Clear()

        theSQL = "select *  from [Name] where MasterNameID = " & NameID

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        daAssoc.SelectCommand = cmd
        cb = New OleDbCommandBuilder(daAssoc)
        cb.QuotePrefix = "["
        cb.QuoteSuffix = "]"
        daAssoc.InsertCommand = cb.GetInsertCommand()
        daAssoc.DeleteCommand = cb.GetDeleteCommand()
        daAssoc.UpdateCommand = cb.GetUpdateCommand()

        daAssoc.Fill(dsAssoc, "Associates")

        ' New rows added to the associates table are linked to this master record and start as
        ' Active.
        dsAssoc.Tables("Associates").Columns("MasterNameID").DefaultValue = NameID
        dsAssoc.Tables("Associates").Columns("NameStatus").DefaultValue = "Active"
        Return dsAssoc
    End Function

    Public Function AssociatesDS() As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter()

        conn.ConnectionString = MARSConnectionString

        ' Associates carry a master NameID. Records made by CreateName store 0 and are
        ' excluded.
        theSQL = "select *  from [Name] where MasterNameID > 0 "

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        da.SelectCommand = cmd

        da.Fill(ds, "Associates")
        AssociatesDS = ds
        da = Nothing
    End Function

    Public Function UpdateAssociates() As Boolean
        Dim dr As DataRow
        Dim FirstName, LastName, Honorific As String
        Dim FormalGreeting, InformalGreeting As String
        ' The mail-to option is read once and applied to every associate in this pass.
        Dim DefaultMailTo As Integer = GetOption(LocalSetting.DatabaseOptions.doInformalSalutationHonLastName, gMainForm.theLocalSetting.LocalOptions)


        'defaults the informal and formal greetings if the user has not supplied 
        'custom ones.
        For Each dr In dsAssoc.Tables("Associates").Rows
            ' A deleted row is only sent as a delete; reading its fields would throw.
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Testing IsDBNull first with OrElse keeps Length from being called on a DBNull. A
            ' greeting under 2 characters, such as "J", counts as missing and is rebuilt.
            If IsDBNull(dr.Item("InformalGreeting")) OrElse _
                (dr.Item("InformalGreeting").Length < 2) Then
                Honorific = dr.Item("Honorific") & ""
                FirstName = dr.Item("FirstName") & ""
                LastName = dr.Item("LastName") & ""
                InformalGreeting = BuildInformalGreeting(DefaultMailTo, Honorific, FirstName, LastName)
                dr.Item("InformalGreeting") = InformalGreeting
            End If

            If IsDBNull(dr.Item("FormalGreeting")) OrElse _
              (dr.Item("FormalGreeting").Length < 2) Then
                Honorific = dr.Item("Honorific") & ""
                FirstName = dr.Item("FirstName") & ""
                LastName = dr.Item("LastName") & ""
                FormalGreeting = BuildFormalGreeting(Honorific, FirstName, LastName)
                dr.Item("FormalGreeting") = FormalGreeting
            End If
        Next

        Try
            daAssoc.Update(dsAssoc.Tables("Associates"))
            Return True
        Catch ex As OleDbException
            ' Failed rows keep their pending changes in dsAssoc, because the error is only
            ' logged.
            PostErrorLog("MN202", "Unable to update associates: " & ex.Message, "MARSName", "UpdateAssociates")
        End Try

    End Function

    Public Function UpdateName() As Boolean

        Try
            'set the date modified everytime we make a change
            If dsName.HasChanges Then
                dsName.Tables("MARSName").Rows(0).Item("DateModified") = Now.Date
            End If
            daName.Update(dsName.Tables("MARSName"))
            Return True

        Catch ex As OleDbException
            PostErrorLog("MN203", "Unable to update name: " & ex.Message, "MARSName", "UpdateName")
        End Try

    End Function

    Public Function UpdateMembershipName() As Boolean

        Try
            daMembershipName.Update(dsMembershipName.Tables("MARSName"))
            Return True

        Catch ex As OleDbException
            PostErrorLog("MN301", "Unable to update membership name: " & ex.Message, "MARSName", "UpdateMemebershipName")
        End Try

    End Function


    Public Function UpdateImportNames() As Boolean
        ' Row errors do not stop here. They go to daImportNames_RowUpdated, where the user
        ' chooses to skip the row or stop.
        daImportNames.Update(dsImportNames.Tables("ImportNames"))
    End Function


    'We include the Company info here to help differentiate between similar-
    'sounding names.
    Public Function MARSNameDS(ByVal FirstName As String, ByVal LastName As String) As DataSet
        Dim theSQL, sCriteria As String
        Dim cmd As OleDbCommand

        conn.ConnectionString = MARSConnectionString

        dsLookup.Clear()
        sCriteria = ""

        theSQL = "select NameID, [FirstName], [LastName], [Company], [StreetAddress], [City], [MembershipStatus], [MembershipDate] from [Name] "
        If FirstName.Length > 0 Then
            sCriteria = "[FirstName] LIKE ?"
        End If
        If LastName.Length > 0 Then
            If sCriteria.Length > 0 Then
                sCriteria = sCriteria & " AND "
            End If
            sCriteria = sCriteria & "[LastName] LIKE ?"
        End If
        If sCriteria.Length > 0 Then
            sCriteria = " WHERE " & sCriteria
        End If
        theSQL = theSQL & sCriteria & " order by [LastName], [FirstName] "

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text
        ' OLE DB matches ? placeholders by position, not name. These parameters must be added
        ' under the same conditions and in the same order as the criteria above. The % suffix
        ' makes it a prefix match, e.g. "Smi" becomes "Smi%". With both names empty, every
        ' record is returned.
        If FirstName.Length > 0 Then
            cmd.Parameters.AddWithValue("@FirstName", FirstName & "%")
        End If
        If LastName.Length > 0 Then
            cmd.Parameters.AddWithValue("@LastName", LastName & "%")
        End If

        daLookup.SelectCommand = cmd

        daLookup.Fill(dsLookup, "LookupName")
        Return dsLookup
    End Function

    'create a new name record and show it
    Public Function CreateName() As Long
        Dim NewID As Long
        Dim theSQL As String
        Dim cmd As OleDbCommand

        conn.ConnectionString = MARSConnectionString

        conn.Open()
        Try

            'create a name with current date set - that's the best we can do
            'until they type something in
            theSQL = "insert into Name (NameStatus, MasterNameID, [DateCreated]) values ('Active', 0, #" & Now.Date.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#)"

            cmd = New OleDbCommand()
            cmd.Connection = conn
            cmd.CommandText = theSQL
            cmd.CommandType = CommandType.Text

            'create the record
            cmd.ExecuteNonQuery()
            ' Read the identity on the still-open connection, right after the insert and before
            ' conn.Close. A new connection would not see the value generated here.
            theSQL = "Select @@IDENTITY"
            cmd.CommandText = theSQL
            NewID = cmd.ExecuteScalar
        Finally
            conn.Close()
        End Try
        Return NewID
    End Function

    'delete a name record with its activity and notes; a TransferToID above 0 names the record
    'that takes over the activity first
    Public Function DeleteName(ByVal NameID As Long, ByVal TransferToID As Long) As Boolean
        Dim cmd As OleDbCommand

        conn.ConnectionString = MARSConnectionString
        conn.Open()
        Try
            If TransferToID > 0 Then
                cmd = New OleDbCommand("update Activity set NameKey = ? where NameKey = ?", conn)
                cmd.Parameters.AddWithValue("@TransferToID", TransferToID)
                cmd.Parameters.AddWithValue("@NameID", NameID)
                cmd.ExecuteNonQuery()
            End If

            For Each theSQL As String In New String() {"delete from Activity where NameKey = ?", "delete from Notes where NameID = ?", "delete from [Name] where NameID = ?"}
                cmd = New OleDbCommand(theSQL, conn)
                cmd.Parameters.AddWithValue("@NameID", NameID)
                cmd.ExecuteNonQuery()
            Next
            Return True
        Finally
            conn.Close()
        End Try
    End Function

    'search for a name given some characters -- do not place a wildcard at start or end
    Public Function SearchNames(ByVal theSQL As String) As DataSet

        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet

        Try
            conn.ConnectionString = MARSConnectionString

            cmd.Connection = conn
            cmd.CommandText = theSQL
            cmd.CommandType = CommandType.Text
            da.SelectCommand = cmd
            da.Fill(ds, "SearchTable")
            Return ds
        Catch OleDBEx As OleDbException
            Throw
        End Try
    End Function

    'given a dataset and search criteria, adds parent rows from "AllRecords" table
    'to the "TABLENAME" table
    'example, assume we wish to find client records that
    'match a particular name, but the match data is actually
    'stored in tblAddress AlternateText field. So for the
    Public Function GetMatchingSearchRecordsDS(ByRef theDataset As DataSet, ByVal theSQL As String, _
                                    ByVal ParentColumn As String, ByVal ChildColumn As String, ByVal MatchTablename As String) As DataSet

        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim dtDestination As DataTable
        Dim dr2 As DataRow

        Try
            conn.ConnectionString = MARSConnectionString

            cmd.Connection = conn
            cmd.CommandText = theSQL
            cmd.CommandType = CommandType.Text
            da.SelectCommand = cmd

            cmd.CommandText = theSQL

            'we leave the dataset open, meaning we don't want to close any connections
            da.Fill(theDataset, "AllRecords")
            ' The relation links each row of the caller's first table (ChildColumn) to its
            ' parent in AllRecords (ParentColumn). Tables(0) must be the caller's own table,
            ' not the newly filled AllRecords. The relation creates no constraints, so a row
            ' without a parent is skipped below rather than refused.
            theDataset.Relations.Add("MyRelation", theDataset.Tables("AllRecords").Columns(ParentColumn), theDataset.Tables(0).Columns(ChildColumn), False)

            'dtDestination is, for example, a list of records in tblAlertssToTable where the Alert criteria is
            'potentially a match to recipient


            dtDestination = theDataset.Tables("AllRecords").Clone
            dtDestination.TableName = MatchTablename

            For Each dr In theDataset.Tables(0).Rows

                dr2 = dr.GetParentRow("MyRelation")
                If Not dr2 Is Nothing Then
                    dtDestination.ImportRow(dr2)


                End If
            Next
            theDataset.Relations.Remove("MyRelation")
            ' Any constraints left on either table are cleared before AllRecords is removed.
            theDataset.Tables("AllRecords").Constraints.Clear()
            theDataset.Tables(0).Constraints.Clear()
            ' The caller's DataSet is left with only the tables it had before the call.
            theDataset.Tables.Remove("AllRecords")

            ds.Tables.Add(dtDestination)


        Catch OleDBEx As OleDbException
            Throw
        End Try

        Return ds

    End Function


    'general purpose executesql  -- will create a sqlcommand and run the query
    'CloseConnection can be passed directly ot the function.  It can also,
    'if needed, be set to false as the default for several calls, and then the
    'caller closes the connection later -- use with care.  Close the connection if
    'there is an error
    'we assume CloseConnection = true if not passed
    Public Function ExecuteSQL(ByVal theSQL As String, Optional ByVal CloseConnection As Boolean = True) As Integer
        Dim cmd As OleDbCommand
        Dim RowsAffected As Integer

        'if the function was called with no SQL, then assume they want to close the connection
        If CloseConnection And theSQL = "" Then
            conn.Close()
            Return RowsAffected
        End If

        cmd = New OleDbCommand()

        Try
            ' An already open connection is reused, so calls made with CloseConnection False
            ' share it.
            If conn.State = ConnectionState.Open Then
            Else
                conn.ConnectionString = MARSConnectionString
                conn.Open()
            End If

            cmd.Connection = conn
            cmd.CommandText = theSQL & ";"
            cmd.CommandType = CommandType.Text
            RowsAffected = cmd.ExecuteNonQuery()
        Catch ex As Exception
            PostErrorLog("MN101", "SQL Processing Error: " & ex.Message & " :: " & theSQL, "MARSName", "ExecuteSQL")
        Finally
            If CloseConnection = True Then conn.Close()
            cmd = Nothing
        End Try
        Return RowsAffected
    End Function

    'generic reader
    'closeconnection is an optional parameter that defaults to true. If false
    'connection will be left open and caller is responsible for open/close
    Public Function SQLReader(ByVal theSQL As String, Optional ByVal CloseConnection As Boolean = True) As OleDbDataReader
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader

        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        Try

            If conn.State = ConnectionState.Open Then
            Else
                conn.ConnectionString = MARSConnectionString
                conn.Open()
            End If


            ' With CloseConnection, closing the reader also closes conn. Otherwise the reader
            ' uses SequentialAccess, so columns must be read in order and the caller must
            ' close conn.
            If CloseConnection Then
                dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                Return dr
            End If

            dr = cmd.ExecuteReader(CommandBehavior.SequentialAccess)
        Catch ex As Exception
            ' A failure closes conn even if the caller opened it for a series, and returns
            ' Nothing instead of a reader.
            conn.Close()

            Return Nothing
        End Try

        Return dr
    End Function

    'If you supply a name id and an FN, LN, SA  and ZIP, then it will check against the table to see if that name
    'already is in the table.  Returns true if there is a duplicate of, false if there is not
    Public Function DuplicateNames(ByVal NameID As Long, ByVal FirstName As String, ByVal LastName As String, ByVal StreetAddress As String, ByVal Zip As String) As Boolean
        Dim theSQL, fn, ln, sa, z As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader


        fn = Replace(Microsoft.VisualBasic.Left(FirstName, 4), "'", "''")
        ln = Replace(Microsoft.VisualBasic.Left(LastName, 4), "'", "''")
        sa = Replace(Microsoft.VisualBasic.Left(StreetAddress, 4), "'", "''")
        z = Replace(Microsoft.VisualBasic.Left(Zip, 5), "'", "''")

        ' Zip and last name are required for the check. Doubling quotes never changes whether
        ' a value is empty, so testing after escaping is equivalent.
        If z = "" Or ln = "" Then
            'if no zip, then we have no way of checking against this,
            ' so assume false, not a duplicate
            Return False
        End If

        ' Matches on the first 4 characters of first name, last name and street, and the first
        ' 5 of zip, so "Margaret" and "Margie" at "12 Oak St" compare equal on "Marg%" and "12
        ' O%". The nameid <> condition keeps the record from matching itself.
        theSQL = "select * from [Name] where nameid <> " & NameID & " and [FirstName] like '" & fn & "%' and [LastName] like '" & ln & "%' and [StreetAddress] like '" & sa & "%' and zip like '" & z & "%' "

        conn.ConnectionString = MARSConnectionString

        conn.Open()

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text


        Try

            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        Catch ex As System.Exception
            conn.Close()
            Return False
        End Try

        Try

            ' One matching row is enough to report a duplicate. Any error is reported as no
            ' duplicate.
            If Not dr.Read Then
                'if no rows, then no duplicate, return false
                Return False
            Else
                'it gets past the "not" then there are rows, so there are duplicates, so return true
                Return True
            End If

        Catch ex As System.Exception
            Return False 'if error, assume false, not a duplicate
        Finally
            conn.Close()
        End Try

    End Function


    'Given dup first names, last names, check the StreetAddress to see if the same
    'person occurs more than once
    Public Function SuspectedDuplicates(ByVal SimilarFirstName As Boolean, ByVal SimilarAddress As Boolean) As DataSet
        Dim theSQL As String = ""
        Dim Firstname, FNSimilar, Lastname As String
        Dim LastNameSimilar, StreetAddress As String
        Dim StreetAddressSimilar As String
        Dim dsReturnSet As DataSet

        ' Comma-led fragments extend the GROUP BY, and "and"-led fragments extend the HAVING.
        ' The HAVING terms tie each group to the outer [Name] row. With SimilarFirstName,
        ' "Robert Smith" and "Roberta Smith" share the group Smith/"Robe" and both are
        ' returned.
        Firstname = ", left([FirstName], 4) "
        FNSimilar = "and left([FirstName], 4) = left([Name].[FirstName], 4) "

        Lastname = ", left([LastName], 4) "
        LastNameSimilar = "and left([LastName], 4) = left([Name].[LastName], 4) "

        StreetAddress = ", left([StreetAddress], 4) "
        StreetAddressSimilar = "and left([StreetAddress], 4) = left([Name].[StreetAddress], 4) "

        ' Blanking both address fragments drops the street comparison from the grouping and
        ' the correlation together. They must stay in step, or the HAVING refers to a column
        ' that is not grouped.
        If SimilarAddress = False Then
            StreetAddress = " "
            StreetAddressSimilar = " "
        End If

        If SimilarFirstName = True Then
            theSQL = "SELECT DISTINCTROW [Name].* FROM [Name] "
            theSQL = theSQL & "WHERE [Name].[LastName] IN (SELECT [LastName] FROM [Name] As Tmp "
            theSQL = theSQL & "GROUP BY [LastName] "
            theSQL = theSQL & Firstname
            theSQL = theSQL & StreetAddress
            theSQL = theSQL & "HAVING Count(*)>1  "
            theSQL = theSQL & FNSimilar
            theSQL = theSQL & StreetAddressSimilar
            theSQL = theSQL & " ) "
            theSQL = theSQL & " ORDER BY [Name].[LastName], [Name].[FirstName], [Name].[StreetAddress]; "
        End If

        ' The two branches are exclusive, so theSQL always holds exactly one query.
        If SimilarFirstName = False Then
            theSQL = "SELECT DISTINCTROW [Name].* FROM [Name] "
            theSQL = theSQL & "WHERE [Name].[FirstName] IN (SELECT [FirstName] FROM [Name] As Tmp "
            theSQL = theSQL & "GROUP BY [FirstName] "
            theSQL = theSQL & Lastname
            theSQL = theSQL & StreetAddress
            theSQL = theSQL & "HAVING Count(*)>1  "
            theSQL = theSQL & LastNameSimilar
            theSQL = theSQL & StreetAddressSimilar
            theSQL = theSQL & " ) "
            theSQL = theSQL & " ORDER BY [Name].[LastName], [Name].[FirstName], [Name].[StreetAddress]; "
        End If



        dsReturnSet = SearchNames(theSQL)

        ' Callers find the result under the table name "Name", not "SearchTable".
        dsReturnSet.Tables(0).TableName = "Name"

        Return dsReturnSet

    End Function


    'set the nameid for new associates -- doing it in the underlying db wouldn't quite
    'work because no datarow is actually associated with the new record and would therefore
    'not have a chance to get the proper value.  So, we handle it here. 
    Private Sub daAssoc_RowUpdated(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatedEventArgs) Handles daAssoc.RowUpdated
        Dim NewID As Integer = 0
        ' Jet keeps @@IDENTITY per connection, so this must use the same conn the adapter is
        ' inserting on. DataAdapter.Update holds that connection open while RowUpdated fires,
        ' so ExecuteScalar runs here without an Open. It must be read before the next row's
        ' insert replaces the value.
        Dim cmd As New OleDbCommand("SELECT @@IDENTITY", conn)

        If e.StatementType = StatementType.Insert Then

            NewID = cmd.ExecuteScalar
            ' Writing the generated key back means later updates or deletes of this new row
            ' from the same DataSet match the database record by NameID.
            e.Row.Item("NameID") = NewID

        End If
    End Sub

    Private Sub daImportNames_RowUpdated(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatedEventArgs) Handles daImportNames.RowUpdated
        ' Yes skips only the failing row and continues. No stops the import, but rows already
        ' sent stay saved.
        If e.Status = UpdateStatus.ErrorsOccurred Then
            Dim resp As Long
            Dim LastName As String = e.Row.Item("LastName") & ""
            resp = MsgBox("Import error for '" & LastName & "'  Error message is: " & _
                        e.Errors.Message & ".  Continue importing?", MsgBoxStyle.Question + _
                        MsgBoxStyle.YesNo, "Import Error")
            If resp = vbYes Then
                e.Status = UpdateStatus.SkipCurrentRow
            Else
                e.Status = UpdateStatus.SkipAllRemainingRows
            End If

        End If
    End Sub
End Class

''' <summary>
''' Notes keeps its own connection, adapter and DataSet. UpdateNameNote saves only the notes
''' last loaded by NameNoteDS.
''' </summary>
Public Class Notes
    Private conn As New OleDbConnection
    Private da As New OleDbDataAdapter
    Private ds As New DataSet


    Public Function NameNoteDS(ByVal NameID As Long) As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim cb As OleDbCommandBuilder

        conn.ConnectionString = MARSConnectionString

        ds.Clear()

        theSQL = "select NotesID, NameID, PostedDate, Notes from Notes where NameID = " & NameID & " order by PostedDate "


        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        da.SelectCommand = cmd
        cb = New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand()
        da.DeleteCommand = cb.GetDeleteCommand()
        da.UpdateCommand = cb.GetUpdateCommand()

        da.Fill(ds, "Notes")
        ' New notes added to the table default to the person they were loaded for.
        ds.Tables("Notes").Columns("NameID").DefaultValue = NameID
        Return ds
    End Function

    Public Function NotesDS() As DataSet
        Dim theSQL As String
        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        da = New OleDbDataAdapter()

        conn.ConnectionString = MARSConnectionString

        theSQL = "select NotesID, NameID, PostedDate, Notes from Notes order by PostedDate "

        cmd = New OleDbCommand()
        cmd.Connection = conn
        cmd.CommandText = theSQL
        cmd.CommandType = CommandType.Text

        da.SelectCommand = cmd

        da.Fill(ds, "Notes")
        NotesDS = ds
        da = Nothing
    End Function


    Public Function UpdateNameNote() As Boolean

        Try
            ' With nothing changed, no update is sent.
            If ds.HasChanges Then

                da.Update(ds.Tables("Notes"))
            End If
            Return True


        Catch ex As Exception
            PostErrorLog("N101", "Unable to update Notes: " & ex.Message, "Notes", "UpdateNameNote")
        End Try

    End Function
End Class
