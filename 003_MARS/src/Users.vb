' Reads and saves the Users table and checks a login against it. CheckUserPassword compares a
' password hash with the stored one. On success it records the user's ID and permissions in public
' fields for the caller. Its ByRef hash argument lets a caller that kept the hash from an earlier
' login sign in again without the plain password.
Option Explicit On 

Imports System.Data.OleDb

Public Class Users
    Dim conn As New OleDbConnection 
    Dim da As New OleDbDataAdapter 
    Dim ds As New DataSet 

    ''' <summary>
    ''' The values run from 0 for upZero to 7 for upSetup, in declaration order.
    ''' </summary>
    Enum UserPermissions
        upZero
        upLookupNames
        upLookupAll
        upNameView
        upNameEdit
        upActivityView
        upActivityEdit
        upSetup
    End Enum
    Public UserID As String
    Public UserIDPermissions As Long

    Function UsersDS() As DataSet
        conn.ConnectionString = MARSConnectionString

        ds.Clear()

        Const selstr As String = "select * from Users order by UserID "

        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        cmd.CommandText = selstr
        cmd.CommandType = CommandType.Text
        da.SelectCommand = cmd

        Dim cb As New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand
        da.DeleteCommand = cb.GetDeleteCommand
        da.UpdateCommand = cb.GetUpdateCommand

        da.Fill(ds,"Users")

        Return ds

    End Function

    ''' <summary>
    ''' Sends changes made to the DataSet returned by UsersDS, using the commands built there, so
    ''' UsersDS must run first. Unlike UpdateParticipation and UpdateRelationship, this method does
    ''' not catch errors.
    ''' </summary>
    Function UpdateUsers() As Boolean
        da.Update(ds.Tables("Users"))
        Return True
    End Function

    Function CheckUserPassword(ByVal theUser As String, ByVal thePassword As String, ByRef theHashPassword As String) As String
        Try
            conn.ConnectionString = MARSConnectionString
            conn.Open()
        Catch ex As Exception
            CheckUserPassword = "Unable to open database: " & ex.Message
            Exit Function
        End Try

        Const selstr As String = "select * from Users where UserID = ?"
        Dim sSqlString As String
        Dim cmd As New OleDbCommand
        sSqlString = selstr
        cmd.Connection = conn
        cmd.CommandText = sSqlString
        cmd.CommandType = CommandType.Text
        ' Appending an empty string turns a Nothing user into an empty string, so the parameter
        ' always has a value.
        cmd.Parameters.AddWithValue("@UserID", theUser & "")
        Dim thePasswordToCheck As String
        Dim dr As OleDbDataReader
        Try
            ' CloseConnection closes the connection when the reader closes. Any failure of this
            ' query is reported as the file not being a MARS database.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch
            CheckUserPassword = "This does not appear to be a MARS database.  Please browse to another file."
            conn.Close()
            Exit Function
        End Try

        Try
            If dr.Read = True Then
                ' A non-empty hash from the caller is used as is for auto-logon; otherwise the
                ' typed password is hashed.
                If theHashPassword.Length > 0 Then
                    thePasswordToCheck = theHashPassword
                Else
                    thePasswordToCheck = HashThePassword(thePassword)
                End If
                If thePasswordToCheck = dr.Item("HashPassword") & "" Then
                    CheckUserPassword = "OK"
                    theHashPassword = thePasswordToCheck
                    UserID = theUser
                    UserIDPermissions = CLng(dr.Item("Permissions"))
                Else
                    CheckUserPassword = "Incorrect password - please try again"
                    ' When a stored hash no longer matches, the user is asked to log on by hand
                    ' instead of getting the wrong-password message.
                    If theHashPassword.Length > 0 Then
                        CheckUserPassword = "Unable to auto-logon.  Enter your User ID and password."
                    End If
                End If
            Else
                CheckUserPassword = "No such User ID in this database - please try again"
            End If
        Catch
            CheckUserPassword = "Unable to validate user id and password."
        End Try

        conn.Close()

    End Function

End Class
