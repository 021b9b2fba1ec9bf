' Reads and writes the ErrorLog table over one OLE DB connection. GetErrorLogXML returns every
' entry as XML, ordered by ErrorSeq, and AddErrorLog inserts one entry stamped with the current
' date and time.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class ErrorLog
	Dim conn As New OleDbConnection
	
	Public Function GetErrorLogXML() As String
        Dim str As String
		Dim da As New OleDbDataAdapter
        Dim sCommand As String
        Dim ds As New DataSet
        str = ""
		conn.ConnectionString = Utility.MARSConnectionString
		
		sCommand = "select * from ErrorLog order by ErrorSeq"
		Dim cmCommand As New OleDbCommand

        cmCommand.Connection = conn
        cmCommand.CommandText = sCommand
        cmCommand.CommandType = CommandType.Text

        da.SelectCommand = cmCommand

        da.Fill(ds, "ErrorLog")

        str = ds.GetXml

        ds = Nothing
        da = Nothing
        Return str

	End Function
	
	Public Function AddErrorLog(ByVal theErrorNumber As String, _
        ByVal theErrorMessage As String, ByVal theErrorModule As String, _
        ByVal theErrorRoutine As String) As Boolean
        Dim OK As Boolean
        conn.ConnectionString = Utility.MARSConnectionString

        Dim sCommand As String
        sCommand = "INSERT INTO ErrorLog " & _
                     "([ProgramVersion], [ErrorDate], [ErrorNum], [ErrorMessage], [ProgramModule], [ProgramRoutine]) " & _
                     "VALUES ('3.19', @ErrorDate, @ErrorNum, @ErrorMessage, @ProgramModule, @ProgramRoutine)"

        Dim cmCommand As New OleDbCommand

        cmCommand.Connection = conn
        ' The connection is opened before the Try, so a failure to open propagates to the caller
        ' instead of reaching the message box.
        conn.Open()
        cmCommand.CommandText = sCommand
        cmCommand.CommandType = CommandType.Text

        ' OLE DB binds parameters by position, so the Add order must follow the VALUES list. If(x,
        ' "") stores an empty string when an argument is Nothing, rather than leaving the
        ' parameter without a value.
        With cmCommand.Parameters
            .Add(New OleDbParameter("@ErrorDate", OleDbType.Date)).Value = Now
            .Add(New OleDbParameter("@ErrorNum", OleDbType.VarWChar)).Value = If(theErrorNumber, "")
            .Add(New OleDbParameter("@ErrorMessage", OleDbType.VarWChar)).Value = If(Utility.CleanString(theErrorMessage), "")
            .Add(New OleDbParameter("@ProgramModule", OleDbType.VarWChar)).Value = If(theErrorModule, "")
            .Add(New OleDbParameter("@ProgramRoutine", OleDbType.VarWChar)).Value = If(theErrorRoutine, "")
        End With

        Try
            cmCommand.ExecuteNonQuery()
            OK = True
        Catch ex As Exception
            ' A failed insert is reported in a message box rather than in the log it could not
            ' write, and the function returns False.
            MsgBox("Unable to update error log: " & ex.Message, MsgBoxStyle.Exclamation, "Update error")
        End Try

        conn.Close()
        cmCommand = Nothing
        Return OK
	End Function
End Class
