Imports System.Windows.Forms
Imports Xunit
Imports DataCheckedListbox

Public Class DataCheckedListTests

    ' Codes A..D with keys 1..4; the record table names the keys that are checked.
    Private Shared Function Codes() As DataTable
        ' The keys are Integer here, while Records holds them as String, so matching a record to
        ' an item has to compare the two as text. The rows get IDs 1 to 4 for A to D, in this
        ' order.
        Dim t As New DataTable("Codes")
        t.Columns.Add("ID", GetType(Integer))
        t.Columns.Add("Code", GetType(String))
        Dim i As Integer = 1
        For Each c As String In {"A", "B", "C", "D"}
            t.Rows.Add(i, c)
            i += 1
        Next
        Return t
    End Function

    Private Shared Function Records(ParamArray keys As String()) As DataTable
        Dim t As New DataTable("Records")
        t.Columns.Add("CodeID", GetType(String))
        For Each k As String In keys
            t.Rows.Add(k)
        Next
        ' AcceptChanges leaves every record row Unchanged. A row later dropped by UpdateTable is
        ' therefore marked Deleted and stays in Rows, which the UpdateTable test counts on; an
        ' Added row would simply be removed by Delete.
        t.AcceptChanges()
        Return t
    End Function

    Private Shared Function NewLB() As DataCheckedLB
        Dim lb As New DataCheckedLB With {.ListDataTable = Codes(), .ListPrimaryKeyField = "ID", .RecordForeignKeyField = "CodeID"}
        Return lb
    End Function

    ''' <summary>
    ''' The view variant is given a DataView rather than a table, and its list follows that view's
    ''' own sort and filter.
    ''' </summary>
    Private Shared Function NewLBV(view As DataView) As DataCheckedLBV
        Return New DataCheckedLBV With {.ListDataView = view, .ListPrimaryKeyField = "ID", .RecordForeignKeyField = "CodeID"}
    End Function

    ''' <summary>
    ''' Joins the Code of each item, in display order, into one string such as "BDAC", so a single
    ''' assertion checks both which items are there and their order.
    ''' </summary>
    Private Shared Function ItemCodes(lb As CheckedListBox) As String
        Dim s As String = ""
        For Each v As DataRowView In lb.Items
            s &= CStr(v("Code"))
        Next
        Return s
    End Function

    Private Shared Function CheckedCodes(lb As CheckedListBox) As String
        Dim s As String = ""
        For Each v As DataRowView In lb.CheckedItems
            s &= CStr(v("Code"))
        Next
        Return s
    End Function

    <Fact>
    Public Sub LoadList_FollowsSortAndRowFilter()
        Dim lb = NewLB()
        lb.ListDataTable.DefaultView.Sort = "Code DESC"
        lb.ListDataTable.DefaultView.RowFilter = "Code <> 'B'"
        lb.LoadList()
        ' The DefaultView sorted descending is D, C, B, A; the filter drops B, leaving D, C, A.
        Assert.Equal("DCA", ItemCodes(lb))

        ' Only C (3) and D (4) pass ID > 2, and sorting them descending gives "DC".
        Dim v As New DataView(Codes(), "ID > 2", "Code DESC", DataViewRowState.CurrentRows)
        Dim lbv = NewLBV(v)
        lbv.LoadList()
        Assert.Equal("DC", ItemCodes(lbv))
    End Sub

    <Fact>
    Public Sub LoadRecords_ChecksNamedItems_KeysComparedAsStrings_UnmatchedIgnored()
        Dim lb = NewLB()
        ' Items keep table order. "2" and "4" check B and D, while "9" matches no key and is
        ' passed over without error.
        lb.LoadRecords(Records("2", "4", "9"), False)
        Assert.Equal("ABCD", ItemCodes(lb))
        Assert.Equal("BD", CheckedCodes(lb))
    End Sub

    <Fact>
    Public Sub LoadRecords_WithSort_PutsCheckedFirstInOriginalOrder()
        Dim lbv = NewLBV(Codes().DefaultView)
        ' The records name 4 before 2, yet the checked items come first in list order, B then D.
        ' The unchecked A and C follow.
        lbv.LoadRecords(Records("4", "2"), True)
        Assert.Equal("BDAC", ItemCodes(lbv))
        Assert.Equal("BD", CheckedCodes(lbv))
    End Sub

    <Fact>
    Public Sub SortCheckedToTop_KeepsEachGroupsOrder()
        Dim lb = NewLB()
        lb.LoadList()
        ' Index 3 is D and index 1 is B. Checking D first shows the order of checking does not
        ' matter, only the list order.
        lb.SetItemChecked(3, True)
        lb.SetItemChecked(1, True)
        lb.SortCheckedToTop()
        Assert.Equal("BDAC", ItemCodes(lb))
        Assert.Equal("BD", CheckedCodes(lb))
    End Sub

    <Fact>
    Public Sub UpdateTable_AddsNewlyChecked_DeletesUnchecked_SkipsDeletedRows()
        Dim rec = Records("1", "2")
        Dim lb = NewLB()
        lb.LoadRecords(rec, False)
        lb.SetItemChecked(0, False)          ' A unchecked: its row is deleted
        lb.SetItemChecked(2, True)           ' C checked: a new row
        lb.UpdateTable()
        ' CurrentRows leaves out the Deleted row for "1", so the live keys are the kept "2" and
        ' the added "3".
        Dim live = rec.Select("", "", DataViewRowState.CurrentRows).Select(Function(r) CStr(r("CodeID"))).ToArray()
        Assert.Equal({"2", "3"}, live)
        Assert.Equal(DataRowState.Deleted, rec.Rows(0).RowState)
        ' A second pass walks past the deleted row without reading it, and changes nothing.
        lb.UpdateTable()
        ' Rows still holds three: "1" marked Deleted, then "2" and "3". No second row for C was
        ' added.
        Assert.Equal(3, rec.Rows.Count)

        Dim recV = Records("4")
        Dim lbv = NewLBV(Codes().DefaultView)
        lbv.LoadRecords(recV, False)
        ' This unchecks D (index 3), the only record, and checks A (index 0). The one existing row
        ' is marked Deleted, and the added row, at index 1, holds "1".
        lbv.SetItemChecked(3, False)
        lbv.SetItemChecked(0, True)
        lbv.UpdateTable()
        Assert.Equal(DataRowState.Deleted, recV.Rows(0).RowState)
        Assert.Equal("1", CStr(recV.Rows(1)("CodeID")))
    End Sub

    <Fact>
    Public Sub GetCheckedItemsArray_ReturnsKeys_OrNothingWhenNoneChecked()
        Dim lb = NewLB()
        lb.LoadList()
        ' With nothing checked, the result is Nothing rather than an empty array. Checking B and C
        ' gives their keys as strings, in list order.
        Assert.Null(lb.GetCheckedItemsArray())
        lb.SetItemChecked(1, True)
        lb.SetItemChecked(2, True)
        Assert.Equal({"2", "3"}, lb.GetCheckedItemsArray())

        Dim lbv = NewLBV(Codes().DefaultView)
        lbv.LoadList()
        Assert.Null(lbv.GetCheckedItemsArray())
        lbv.SetItemChecked(3, True)
        Assert.Equal({"4"}, lbv.GetCheckedItemsArray())
    End Sub

    <Fact>
    Public Sub CheckAll_And_UncheckAll()
        Dim lb = NewLB()
        lb.LoadList()
        lb.CheckAll()
        Assert.Equal(4, lb.CheckedItems.Count)
        lb.UncheckAll()
        Assert.Equal(0, lb.CheckedItems.Count)

        Dim lbv = NewLBV(Codes().DefaultView)
        lbv.LoadList()
        lbv.CheckAll()
        Assert.Equal(4, lbv.CheckedItems.Count)
        lbv.UncheckAll()
        Assert.Equal(0, lbv.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub CheckedItemValue_IsTheOnlyCheckedKey_ElseZero()
        Dim lbv = NewLBV(Codes().DefaultView)
        lbv.LoadList()
        ' The key is given only while exactly one item is checked: "0" with none, "3" with C
        ' alone, and "0" again once A is checked as well.
        Assert.Equal("0", lbv.CheckedItemValue)
        lbv.SetItemChecked(2, True)
        Assert.Equal("3", lbv.CheckedItemValue)
        lbv.SetItemChecked(0, True)
        Assert.Equal("0", lbv.CheckedItemValue)
    End Sub

    <Fact>
    Public Sub DataCheckedLBV_ClearsSelectionOnEveryChange()
        Dim lbv = NewLBV(Codes().DefaultView)
        Using f As New Form
            f.Controls.Add(lbv)
            lbv.LoadList()
            ' Selecting C by index is undone straight away, leaving no selection.
            lbv.SelectedIndex = 2
            Assert.Equal(-1, lbv.SelectedIndex)
        End Using
    End Sub
End Class
