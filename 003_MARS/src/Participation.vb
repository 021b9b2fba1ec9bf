' Loads the Participation table in two ways. One is a read-only list with a combined
' code-and-description column. The other is an editable copy whose changes can be written back.
' Each query reuses the same adapter and DataSet fields, so every call returns the same DataSet
' object refreshed in place. To save edits, call ParticipationUpdateableDS first, because it sets
' the adapter's generated commands, and then call UpdateParticipation.
Option Explicit On 

Imports System.Data.OleDb

Public Class Participation
    Dim conn As New OleDbConnection 
    Dim da As New OleDbDataAdapter 
    Dim ds As New DataSet 

    Dim daUpdateable As New OleDbDataAdapter
    Dim dsUpdateable As New DataSet

    Function ParticipationDS() As DataSet
        conn.ConnectionString = MARSConnectionString

        ' Clearing the reused DataSet before the fill keeps a repeated call from adding a second
        ' copy of the rows.
        ds.Clear()

        ' PartDescription joins the code and description, so code A with description Active
        ' becomes "A - Active".
        Const selstr As String = "select *, Participation & ' - ' &  Description as PartDescription, ProcessFlag from Participation  " & _
            " order by Participation "

        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        cmd.CommandText = selstr
        cmd.CommandType = CommandType.Text
        da.SelectCommand = cmd

        da.Fill(ds,"Participation")

        Return ds

    End Function

    Function ParticipationUpdateableDS() As DataSet
        conn.ConnectionString = MARSConnectionString

        dsUpdateable.Clear()

        Const selstr As String = "select Participation, Description, ProcessFlag, Status from Participation" & _
            " order by Participation "

        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        cmd.CommandText = selstr
        cmd.CommandType = CommandType.Text
        daUpdateable.SelectCommand = cmd

        ' The builder derives the insert, delete and update statements from this select, so this
        ' column list decides which columns can be saved.
        Dim cb As New OleDbCommandBuilder(daUpdateable)
        daUpdateable.InsertCommand = cb.GetInsertCommand
        daUpdateable.DeleteCommand = cb.GetDeleteCommand
        daUpdateable.UpdateCommand = cb.GetUpdateCommand

        daUpdateable.Fill(dsUpdateable,"Participation")

        Return dsUpdateable

    End Function

    Function UpdateParticipation() As Boolean
        Try
            ' Only rows changed since the last fill are sent. A failure is logged, not rethrown,
            ' and gives False.
            daUpdateable.Update(dsUpdateable.Tables("Participation"))
            Return True
        Catch ex As Exception
            PostErrorLog("P101", "Unable to update participation codes: " & ex.Message, "Participation", "UpdateParticipation")
        End Try

    End Function

End Class
