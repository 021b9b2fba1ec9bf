' Loads the Relationship table as a read-only DataSet and as an editable DataSet whose changes can
' be saved back, each held in its own adapter and DataSet fields. RelationshipUpdateableDS must
' run before UpdateRelationship, because it builds the adapter's write commands and fills the
' Relationships table that the update sends.
Option Explicit On 

Imports System.Data.OleDb

Public Class Relationship
    Dim conn As New OleDbConnection 
    Dim da As New OleDbDataAdapter 
    Dim ds As New DataSet 

    Dim daUpdateable As New OleDbDataAdapter
    Dim dsUpdateable As New DataSet

    Function RelationshipDS() As DataSet
        conn.ConnectionString = MARSConnectionString

        ' Clearing before the fill keeps a repeated call from adding a second copy of the rows to
        ' the reused DataSet.
        ds.Clear()

        Const selstr As String = "select * from Relationship" & _
            " order by Relationship "

        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        cmd.CommandText = selstr
        cmd.CommandType = CommandType.Text
        da.SelectCommand = cmd

        da.Fill(ds,"Relationships")

        Return ds

    End Function

    Function RelationshipUpdateableDS() As DataSet
        conn.ConnectionString = MARSConnectionString

        dsUpdateable.Clear()

        Const selstr As String = "select * from Relationship order by Relationship "

        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        cmd.CommandText = selstr
        cmd.CommandType = CommandType.Text
        daUpdateable.SelectCommand = cmd

        ' The commands are generated from select *, so every table column takes part in inserts
        ' and updates.
        Dim cb As New OleDbCommandBuilder(daUpdateable)
        daUpdateable.InsertCommand = cb.GetInsertCommand
        daUpdateable.DeleteCommand = cb.GetDeleteCommand
        daUpdateable.UpdateCommand = cb.GetUpdateCommand

        daUpdateable.Fill(dsUpdateable,"Relationships")

        Return dsUpdateable

    End Function

    Function UpdateRelationship() As Boolean
        Try
            ' Only rows changed since the last fill are sent. A failure is logged, not rethrown,
            ' and gives False.
            daUpdateable.Update(dsUpdateable.Tables("Relationships"))
            Return True
        Catch ex As Exception
            PostErrorLog("R101", "Unable to update Relationships: " & ex.Message, "Relationship", "UpdateRelationship")
        End Try

    End Function

End Class
