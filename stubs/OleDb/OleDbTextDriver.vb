' Stand-in for the Jet text driver behind the OLE DB provider: the connection's Data Source is a
' folder, each file in it a table. "SELECT * FROM [file.txt]" reads that file, split as the
' file's section in the folder's schema.ini says (Format=TabDelimited, ColNameHeader); without a
' section, the connection's HDR setting and commas. Empty cells are nulls, as in Jet.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Module OleDbTextDriver

        Friend Function ReadTable(ByVal folder As String, ByVal sql As String) As DataTable
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+\*\s+FROM\s+\[([^\]]+)\]\s*;?\s*$", RegexOptions.IgnoreCase)
            ' Only this one statement shape is accepted, and anything else throws. The real Jet
            ' text driver also takes other SQL against the file, such as column lists and WHERE
            ' clauses.
            If Not m.Success Then Throw New OleDbException("Only SELECT * FROM [file] is supported by the text driver.", Nothing)
            Dim fileName As String = m.Groups(1).Value
            Dim filePath As String = Path.Combine(folder, fileName)
            If Not File.Exists(filePath) Then Throw New OleDbException("Could not find file '" & filePath & "'.", Nothing)

            Dim header As Boolean = False
            Dim delimiter As Char = ","c
            Dim schemaPath As String = Path.Combine(folder, "schema.ini")
            If File.Exists(schemaPath) Then
                Dim inSection As Boolean = False
                For Each line As String In File.ReadAllLines(schemaPath)
                    Dim t As String = line.Trim()
                    If t.StartsWith("[") Then
                        inSection = String.Equals(t.Trim("["c, "]"c), fileName, StringComparison.OrdinalIgnoreCase)
                    ElseIf inSection AndAlso t.StartsWith("ColNameHeader=", StringComparison.OrdinalIgnoreCase) Then
                        header = t.EndsWith("True", StringComparison.OrdinalIgnoreCase)
                    ElseIf inSection AndAlso t.Equals("Format=TabDelimited", StringComparison.OrdinalIgnoreCase) Then
                        delimiter = ControlChars.Tab
                    End If
                Next
            End If

            Dim table As New DataTable(fileName)
            Dim lines As New List(Of String)(File.ReadAllLines(filePath, Text.Encoding.Default))
            lines.RemoveAll(Function(l) l.Trim() = "")
            Dim width As Integer = 0
            For Each l As String In lines
                width = Math.Max(width, l.Split(delimiter).Length)
            Next
            Dim names() As String = If(header AndAlso lines.Count > 0, lines(0).Split(delimiter), New String() {})
            For c As Integer = 0 To width - 1
                Dim name As String = If(c < names.Length AndAlso names(c).Trim() <> "", names(c).Trim(), "F" & (c + 1))
                ' Every column is typed String here, so no cell comes back as a number or a date.
                ' Jet's text driver guesses column types from the file's rows.
                table.Columns.Add(name, GetType(String))
            Next
            For r As Integer = If(header, 1, 0) To lines.Count - 1
                Dim cells() As String = lines(r).Split(delimiter)
                Dim row As DataRow = table.NewRow()
                For c As Integer = 0 To cells.Length - 1
                    Dim v As String = cells(c).Trim()
                    If v.Length > 1 AndAlso v.StartsWith("""") AndAlso v.EndsWith("""") Then v = v.Substring(1, v.Length - 2)
                    If v <> "" Then row(c) = v
                Next
                table.Rows.Add(row)
            Next
            Return table
        End Function
    End Module

End Namespace
