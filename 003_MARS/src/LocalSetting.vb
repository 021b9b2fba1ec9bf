' Loads and saves organisation-wide settings held in the LocalSetting table through OLE DB,
' keeping the values in public fields between calls. GetLocalSetting copies the first row read
' into the fields. UpdateLocalSetting writes the current field values back with an UPDATE that
' names no row, so every row in the table receives them. Both methods reuse one connection object
' and assign MARSConnectionString before each open.
Imports System.Data.OleDb
Public Class LocalSetting
    ''' <summary>
    ''' Shared by both methods. GetLocalSetting's reader closes it through CloseConnection, and
    ''' UpdateLocalSetting closes it directly.
    ''' </summary>
    Dim conn As OleDbConnection = New OleDbConnection
    Public TextField1 As String
    Public TextField2 As String
    Public DateField1 As String
    Public DateField2 As String

    Public ExpireMembersDayDelay As Integer
    Public MembershipStartsType As Integer
    Public MembershipStartsOnDay As Integer
    Public MembershipPeriodType As String
    Public MembershipPeriodNumber As Integer
    Public MembershipEndsType As String
    Public MembershipEndsOnDay As Integer
    Public RenewalStartsOnDay As Integer
    Public DatabaseVersion As Integer
    Public LocalOptions As Long
    Public OrgName As String

    Public Enum DatabaseOptions As Integer
        doZero = 0
        doMemLookupNotUsed = 1
        doNameLookupNotUsed = 2
        doWarnMSStatusNewActivity = 3
        doUpdateMSNewActivity = 4
        doAllowAutoLogon = 5
        doInformalSalutationHonLastName = 6
    End Enum


    ''' <summary>
    ''' If the table has no rows, the fields keep whatever values they held before the call. The
    ''' function never assigns its own result.
    ''' </summary>
    Public Function GetLocalSetting() As Boolean

        conn.ConnectionString = MARSConnectionString
        conn.Open()

        Dim sqlstring As String = "select * from LocalSetting "
        Dim sqlCmd As OleDbCommand = New OleDbCommand
        Dim sqlReader As OleDbDataReader

        sqlCmd.Connection = conn
        sqlCmd.CommandText = sqlstring
        sqlCmd.CommandType = CommandType.Text


        Try
            ' CloseConnection ties the connection to the reader, so the reader's Close in Finally
            ' also closes conn. If the query itself fails, conn is closed here instead.
            sqlReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch
            MsgBox("Unable to retrieve settings - this does not appear to be a MARS database.", MsgBoxStyle.Critical, "Database Error")
            conn.Close()
            Exit Function
        End Try
        
        Try
            If sqlReader.Read Then
                ' Appending "" turns a DBNull into an empty string. The numeric columns below have
                ' no such guard, so a null there raises an error that is logged as LS101, and the
                ' fields assigned before it keep their new values.
                Me.TextField1 = sqlReader("TextField1") & ""
                Me.TextField2 = sqlReader("TextField2") & ""
                Me.DateField1 = sqlReader("DateField1") & ""
                Me.DateField2 = sqlReader("DateField2") & ""
                Me.ExpireMembersDayDelay = sqlReader("ExpireMembersDayDelay")
                Me.MembershipStartsType = sqlReader("MembershipStartsType")
                Me.MembershipStartsOnDay = sqlReader("MembershipStartsOnDay")
                Me.MembershipPeriodType = sqlReader("MembershipPeriodType") & ""
                Me.MembershipPeriodNumber = sqlReader("MembershipPeriodNumber")
                Me.MembershipEndsType = sqlReader("MembershipEndsType") & ""
                Me.MembershipEndsOnDay = sqlReader("MembershipEndsOnDay")
                Me.RenewalStartsOnDay = sqlReader("RenewalStartsOnDay")
                Me.DatabaseVersion = sqlReader("DatabaseVersion")
                Me.LocalOptions = sqlReader("LocalOptions")
                Me.OrgName = sqlReader("OrgName") & ""
            End If
        Catch ex As Exception
            PostErrorLog("LS101", "Unable to retrieve database settings: " & ex.Message, "LocalSetting", "GetLocalSetting")

        Finally
            sqlReader.Close()
        End Try

        
    End Function

    Public Function UpdateLocalSetting() As Boolean
        conn.ConnectionString = MARSConnectionString
        Dim sqlCmd As OleDbCommand = New OleDbCommand
        ' String values go through ? placeholders, while numeric fields are concatenated into the
        ' SQL as literal numbers.
        Dim sqlstring As String = "UPDATE LocalSetting " & " Set TextField1 = ?" & _
        ",  TextField2 = ?" & _
        ",  DateField1 = ?" & _
         ",  DateField2 = ?" & _
        ",  ExpireMembersDayDelay = " & Me.ExpireMembersDayDelay & _
         ",  MembershipStartsType = " & Me.MembershipStartsType & _
        ",  MembershipStartsOnDay = " & Me.MembershipStartsOnDay & _
         ",  MembershipPeriodType = ?" & _
        ",  MembershipPeriodNumber = " & Me.MembershipPeriodNumber & _
         ",  MembershipEndsType = ?" & _
        ",  MembershipEndsOnDay = " & Me.MembershipEndsOnDay & _
        ",  RenewalStartsOnDay = " & Me.RenewalStartsOnDay & _
        ",  LocalOptions = " & Me.LocalOptions & _
         ",  OrgName = ?"

        conn.Open()

        sqlCmd.Connection = conn
        sqlCmd.CommandText = sqlstring
        sqlCmd.CommandType = CommandType.Text
        ' OLE DB binds parameters by position, not by name, so these calls must follow the order
        ' of the ? marks: TextField1, TextField2, DateField1, DateField2, MembershipPeriodType,
        ' MembershipEndsType, OrgName.
        sqlCmd.Parameters.AddWithValue("TextField1", Me.TextField1 & "")
        sqlCmd.Parameters.AddWithValue("TextField2", Me.TextField2 & "")
        sqlCmd.Parameters.AddWithValue("DateField1", Me.DateField1 & "")
        sqlCmd.Parameters.AddWithValue("DateField2", Me.DateField2 & "")
        sqlCmd.Parameters.AddWithValue("MembershipPeriodType", Me.MembershipPeriodType & "")
        sqlCmd.Parameters.AddWithValue("MembershipEndsType", Me.MembershipEndsType & "")
        sqlCmd.Parameters.AddWithValue("OrgName", Me.OrgName & "")
        Try
            sqlCmd.ExecuteNonQuery()
            ' The function returns True only when the UPDATE runs. On an error it logs LS102 and
            ' returns the default, False.
            UpdateLocalSetting = True
        Catch ex As Exception
            PostErrorLog("LS102", "Unable to update database settings: " & ex.Message, "LocalSetting", "UpdateLocalSetting")
        End Try
        ' Because the error is caught, this line runs after both success and failure.
        conn.Close()

    End Function
End Class
