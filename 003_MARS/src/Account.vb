' Reads the AccountNumber table through OleDb into DataSets kept in fields, and writes edits back
' to it. Each fill method points the shared connection at MARSConnectionString, clears its own
' DataSet and fills it through its own adapter. AccountUpdateableDS and ImportDS also generate
' insert, update and delete commands from their select. UpdateAccount sends the edits made in the
' table that AccountUpdateableDS filled, so that method must be called first on the same instance.
Imports System.Data.OleDb
Public Class Account

    Dim conn As New OleDbConnection
    Dim da As New OleDbDataAdapter
    Dim ds As New DataSet
    Dim daUpdateable As New OleDbDataAdapter
    Dim dsUpdateable As New DataSet
    Dim daImport As New OleDbDataAdapter
    Dim dsImport As New DataSet

    Public Function ImportDS() As DataSet
        conn.ConnectionString = MARSConnectionString
        ' Clearing keeps repeat calls from appending duplicate rows. The same DataSet object is
        ' returned each time, so a caller holding an earlier result sees it refilled.
        dsImport.Clear()

        ' The condition 1 = 2 matches no row, so the fill brings only the column layout, an empty
        ' "Import" table ready to take new rows.
        Dim SQL As String = "select * from [AccountNumber] where 1 = 2"

        Dim oCmd As New OleDbCommand
        oCmd.Connection = conn
        oCmd.CommandText = SQL
        oCmd.CommandType = CommandType.Text

        daImport.SelectCommand = oCmd

        Dim cb As New OleDbCommandBuilder(daImport)

        'return the sql statements used to update and insert
        'into the database
        cb.QuotePrefix = "["
        ' Table and column names in the generated commands are wrapped in square brackets.
        cb.QuoteSuffix = "]"
        daImport.InsertCommand = cb.GetInsertCommand
        daImport.DeleteCommand = cb.GetDeleteCommand
        daImport.UpdateCommand = cb.GetUpdateCommand

        daImport.Fill(dsImport, "Import")

        Return dsImport
    End Function
    Public Function AccountDS() As DataSet
        conn.ConnectionString = MARSConnectionString
        ds.Clear()

        Dim SQL As String = "select * from AccountNumber order by AccountNumber "

        Dim oCmd As New OleDbCommand
        oCmd.Connection = conn
        oCmd.CommandText = SQL
        oCmd.CommandType = CommandType.Text

        da.SelectCommand = oCmd

        ' This adapter gets no insert, update or delete commands, so this DataSet is only for
        ' reading.
        da.Fill(ds, "Accounts")

        Return ds
    End Function
    Public Function AccountUpdateableDS() As DataSet
        conn.ConnectionString = MARSConnectionString
        dsUpdateable.Clear()
        Dim SQL As String = "select * from AccountNumber order by AccountNumber "

        Dim oCmd As New OleDbCommand
        oCmd.Connection = conn
        oCmd.CommandText = SQL
        oCmd.CommandType = CommandType.Text

        daUpdateable.SelectCommand = oCmd

        ' The builder derives update and delete commands from a key column that the select
        ' returns.
        Dim cb As New OleDbCommandBuilder(daUpdateable)

        'return the sql statements used to update and insert
        'into the database
        daUpdateable.InsertCommand = cb.GetInsertCommand
        daUpdateable.DeleteCommand = cb.GetDeleteCommand
        daUpdateable.UpdateCommand = cb.GetUpdateCommand


        daUpdateable.Fill(dsUpdateable, "Accounts")

        Return dsUpdateable
    End Function
    Public Function UpdateAccount() As Boolean

        Try
            ' Only rows added, changed or deleted since the fill are sent. A failure is logged
            ' rather than raised, and gives False.
            daUpdateable.Update(dsUpdateable.Tables("Accounts"))
            Return True
        Catch ex As Exception
            PostErrorLog("ACCT101", "Unable to update Accounts: " & ex.Message, "Account", "UpdateAccount")
        End Try

    End Function

End Class
