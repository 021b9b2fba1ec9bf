Imports System.Windows.Forms
Imports DataCheckedListbox

' A DataCheckedLBV over a table of codes; the record table names the checked codes.
' "Update" writes the check marks back and shows the record table's rows.
Module Program
    Sub Main()
        Dim codes As New DataTable("Codes")
        codes.Columns.Add("ID", GetType(Integer))
        codes.Columns.Add("Description", GetType(String))
        codes.Rows.Add(1, "Board member")
        codes.Rows.Add(2, "Donor")
        codes.Rows.Add(3, "Member")
        codes.Rows.Add(4, "Volunteer")
        Dim records As New DataTable("NameCategory")
        records.Columns.Add("CategoryID", GetType(String))
        records.Rows.Add("2")
        records.Rows.Add("4")
        ' AcceptChanges marks both seeded rows Unchanged, so any Added or Deleted state listed
        ' after Update comes from UpdateTable rather than from the setup.
        records.AcceptChanges()

        Dim form As New Form With {.Text = "DataCheckedLBV example", .Width = 420, .Height = 300}
        ' The view sorts the codes by Description and keeps only current rows; these four
        ' descriptions are already alphabetical, so the list shows them in ID order 1 to 4.
        Dim list As New DataCheckedLBV With {.Left = 10, .Top = 10, .Width = 180, .Height = 200, .CheckOnClick = True,
            .ListDataView = New DataView(codes, "", "Description", DataViewRowState.CurrentRows),
            .ListPrimaryKeyField = "ID", .RecordForeignKeyField = "CategoryID", .DisplayMember = "Description"}
        Dim result As New Label With {.Left = 200, .Top = 45, .Width = 200, .Height = 160}
        Dim update As New Button With {.Left = 200, .Top = 10, .Text = "Update"}
        ' The handler captures list, records and result, so each click reads the current state of
        ' the same tables.
        AddHandler update.Click, Sub()
                                     list.UpdateTable()
                                     Dim text As String = "Record rows:" & vbCrLf
                                     For Each r As DataRow In records.Rows
                                         ' Reading a deleted row's current values throws, so its
                                         ' CategoryID is read from the Original version instead.
                                         If r.RowState = DataRowState.Deleted Then
                                             text &= CStr(r("CategoryID", DataRowVersion.Original)) & " (deleted)" & vbCrLf
                                         Else
                                             ' Other rows show their state, for example "2
                                             ' (Unchanged)", or "(Added)" for a newly added row.
                                             text &= CStr(r("CategoryID")) & " (" & r.RowState.ToString & ")" & vbCrLf
                                         End If
                                     Next
                                     result.Text = text
                                 End Sub
        form.Controls.AddRange({list, update, result})
        list.LoadRecords(records, True)
        ' Application.Run shows the form and blocks until it closes.
        Application.Run(form)
    End Sub
End Module
