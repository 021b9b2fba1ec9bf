Imports System.Windows.Forms
Imports sqlpopnet

' A form (never shown) whose controls carry SQL hints in their Tags. sqlpop scans it and prints
' the statement and the WHERE clause built from the values set below.
Module Program
    Sub Main()
        Dim form As New Form With {.Name = "LookupForm"}
        Dim lastName As New TextBox With {.Name = "LastNameBox", .Text = "Sm",
            .Tag = "sql where [Name].[LastName] LIKE '@Text@%'; order by [Name].[LastName]"}
        Dim city As New TextBox With {.Name = "CityBox", .Text = "O'Fallon",
            .Tag = "sql where [Name].[City] = '@Text@'"}
        Dim zip As New TextBox With {.Name = "ZipBox", .Text = "",
            .Tag = "sql where [Name].[Zip] LIKE '@Text@%'"}
        Dim activeOnly As New CheckBox With {.Name = "ActiveOnlyBox", .Checked = True,
            .Tag = "sql TRUE Checked where [Name].[Status] = 'A'"}
        Dim states As New ListBox With {.Name = "StateList", .SelectionMode = SelectionMode.MultiSimple,
            .Tag = "sql where [Name].[State] = '@ANY Selected@'"}
        states.Items.AddRange(New Object() {"MA", "NH", "VT"})
        form.Controls.AddRange(New Control() {lastName, city, zip, activeOnly, states})
        states.SetSelected(0, True)
        states.SetSelected(2, True)

        Dim sqlpop1 As New sqlpop
        sqlpop1.TableDelimiter = sqlpop.TableDelimiters.spSquareBrackets
        sqlpop1.Clear()
        ' The columns come from a control added in code; the form's controls give the conditions.
        sqlpop1.AddControl("Columns", "sql select [Name].[NameID], [Name].[LastName]", True, "", Nothing)
        sqlpop1.ScanControls(form)
        If sqlpop1.GenerateSQL() <> 0 Then
            Console.WriteLine("Error " & sqlpop1.ErrNumber & ": " & sqlpop1.ErrDescription)
        End If
        Console.WriteLine("SQL:      " & sqlpop1.SQL)
        Console.WriteLine("SQLWhere: " & sqlpop1.SQLWhere)
    End Sub
End Module
