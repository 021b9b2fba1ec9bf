' Extends CheckedListBox so that its items are rows of a DataView supplied by the caller, letting
' the caller's filter and sort choose the items. LoadRecords fills the list and checks the items
' whose key text matches a record row. UpdateTable turns the check marks into added or deleted
' record rows. CheckedItemValue and GetCheckedItemsArray read the keys of checked items. Selection
' highlighting is cleared on every selection change, so only the check marks carry state.
Option Explicit On

Imports System.Data
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class DataCheckedLBV
    Inherits CheckedListBox

    ''' <summary>
    ''' LoadList reads this view by index, so later changes to its filter or sort show only after
    ''' the next LoadList.
    ''' </summary>
    Private _DataView As DataView
    Private _RecordDataTable As DataTable
    Private _myEventFlag As Boolean
    Private _RecordForeignKeyField As String
    Private _RecordDataView As DataView
    Private _ListPrimaryKeyField As String

    Public Sub New()
        MyBase.New()
        'This call is required by the Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    '//////////// Specific Control Methods and Properties /////////////

    '////////// Initialization and Loading /////////////
    Public Property ListDataView() As DataView     'Sets up the DataView for this list
        Get
            Return _DataView
        End Get
        Set(ByVal Value As DataView)
            _DataView = Value
        End Set
    End Property

    ReadOnly Property CheckedItemValue() As String     'Gets the primary key of the only checked item present in the list.
        Get
            Dim theListIndex As Integer                 'Returns "0" if none or more than one is checked.
            ' CheckedIndices also lists indeterminate items, so a single indeterminate item still
            ' yields its key.
            If Me.CheckedIndices.Count = 1 Then
                theListIndex = Me.CheckedIndices(0)
                Dim theDataRowView As DataRowView
                theDataRowView = Me.Items(theListIndex)
                ' The key is returned as text; if only the item with key 12 is checked, the result
                ' is "12".
                Return theDataRowView(Me.ListPrimaryKeyField).ToString
            Else
                Return "0"
            End If
        End Get
    End Property

    Public Property RecordForeignKeyField() As String     'This is the field name that holds the 
        Get
            Return _RecordForeignKeyField
        End Get
        Set(ByVal Value As String)
            _RecordForeignKeyField = Value
        End Set
    End Property

    Public Property ListPrimaryKeyField() As String     'This is the field name that holds the 
        Get
            Return _ListPrimaryKeyField
        End Get
        Set(ByVal Value As String)
            _ListPrimaryKeyField = Value
        End Set
    End Property

    Public Function LoadList()
        Dim ListCounter As Integer
        Items.Clear()
        For ListCounter = 0 To _DataView.Count - 1
            ' Each item is the view's DataRowView, which the other methods cast back to read
            ' ListPrimaryKeyField.
            Items.Add(_DataView(ListCounter))
        Next
    End Function

    ''' <summary>
    ''' Reloads the list, then checks each item whose key text equals a record's foreign key text.
    ''' For example, record foreign keys 3 and 5 check the items keyed 3 and 5. A foreign key with
    ''' no matching item changes nothing.
    ''' </summary>
    Public Function LoadRecords(ByRef theRecordDataTable As DataTable, ByRef SortChecked As Boolean)
        Dim theJobIDString As String
        Dim ii As Long
        Dim theRecordDataRow As DataRow
        Dim theListRowView As DataRowView
        Dim MaxRecordRows As Long
        Call LoadList()
        ' Kept so that UpdateTable later edits this same table.
        _RecordDataTable = theRecordDataTable
        For Each theRecordDataRow In theRecordDataTable.Rows
            theJobIDString = CStr(theRecordDataRow.Item(Me.RecordForeignKeyField))
            'Now check to see if this text is present in Listbox.Items, and if so, set Checked = True.
            For ii = 0 To Items.Count - 1
                theListRowView = Me.Items(ii)
                If theListRowView.Item(Me.ListPrimaryKeyField).ToString = theJobIDString Then
                    Me.SetItemChecked(ii, True)
                End If
            Next
        Next
        If SortChecked = True Then
            Call Me.SortCheckedToTop()
        End If
        _myEventFlag = False
    End Function


    ''' <summary>
    ''' Moves checked items above unchecked ones through a scratch CheckedListBox. Each group keeps
    ''' its order, so X checked, Y unchecked and Z checked become X, Z, Y.
    ''' </summary>
    Public Function SortCheckedToTop()
        'This function sorts out the checked items to the top of the list and is needed after initialized data is loaded.
        Const theCheckedStateValue As Boolean = True
        Dim ii As Integer
        Dim theChecklistBox As New CheckedListBox
        Dim theListRowView As DataRowView
        For ii = 0 To Items.Count - 1
            theListRowView = Me.Items(ii)
            If Me.GetItemChecked(ii) = theCheckedStateValue Then
                theChecklistBox.Items.Add(theListRowView, True)
            End If
        Next
        For ii = 0 To Items.Count - 1
            theListRowView = Me.Items(ii)
            If Me.GetItemChecked(ii) = False Then
                theChecklistBox.Items.Add(theListRowView, False)
            End If
        Next
        ' Clearing drops the check states, so each item is re-added with the state saved in the
        ' scratch list.
        Me.Items.Clear()
        For ii = 0 To theChecklistBox.Items.Count - 1
            theListRowView = theChecklistBox.Items.Item(ii)
            Me.Items.Add(theListRowView, theChecklistBox.GetItemChecked(ii))
        Next
    End Function
    ''' <summary>
    ''' Syncs the record table to the checks. For each item, a checked key with no live record gets
    ''' a new row that sets only the foreign key, and an unchecked key that has a live record gets
    ''' that row deleted. Any state other than Checked counts as unchecked.
    ''' </summary>
    Public Function UpdateTable()
        Dim theRecordRow As DataRow
        Dim theListRow As DataRowView
        Dim theValue As String
        Dim jj As Long
        Dim theJobisChecked As Boolean
        Dim theJobisPresent As Boolean
        For jj = 0 To Me.Items.Count - 1
            theListRow = Me.Items(jj)
            theValue = CStr(theListRow.Item(Me.ListPrimaryKeyField))
            If Me.GetItemCheckState(jj) = CheckState.Checked Then
                theJobisChecked = True
            Else
                theJobisChecked = False
            End If
            theJobisPresent = False
            For Each theRecordRow In _RecordDataTable.Rows
                ' Skips deleted rows, whose fields cannot be read, so deleting and then
                ' re-checking an item adds a new row.
                If theRecordRow.RowState <> DataRowState.Deleted Then
                    If CStr(theRecordRow.Item(Me.RecordForeignKeyField)) = theValue Then
                        theJobisPresent = True
                        Exit For
                    End If
                End If
            Next
            If theJobisChecked = True And theJobisPresent = False Then
                theRecordRow = _RecordDataTable.NewRow
                theRecordRow.Item(Me.RecordForeignKeyField) = theValue
                _RecordDataTable.Rows.Add(theRecordRow)
            End If
            If theJobisChecked = False And theJobisPresent = True Then
                ' theRecordRow is the row matched before Exit For; it is used only when a match
                ' was found.
                theRecordRow.Delete()
            End If
        Next
    End Function
    ''' <summary>
    ''' Collects the keys of Checked items in list order, growing the array one slot at a time. It
    ''' returns Nothing when no item is checked.
    ''' </summary>
    Function GetCheckedItemsArray() As String()
        Dim theItemIDString As String
        Dim ii As Long
        Dim theArray() As String
        Dim theCount As Long
        For ii = 0 To Items.Count - 1
            Dim theListRowView As DataRowView = Me.Items(ii)
            theItemIDString = CStr(theListRowView.Item(Me.ListPrimaryKeyField))
            If GetItemCheckState(ii) = CheckState.Checked Then
                ReDim Preserve theArray(theCount)
                theArray(theCount) = theItemIDString
                theCount = theCount + 1
            End If
        Next
        Return theArray
    End Function

    ''' <summary>
    ''' Changes only the check marks; the record table stays the same until UpdateTable runs.
    ''' </summary>
    Public Function CheckAll()
        Dim ii As Long
        For ii = 0 To Items.Count - 1
            Me.SetItemChecked(ii, True)
        Next
    End Function
    Public Function UncheckAll()
        Dim ii As Long
        For ii = 0 To Items.Count - 1
            Me.SetItemChecked(ii, False)
        Next
    End Function

    ''' <summary>
    ''' Clears the highlight each time the selection changes, so no row looks selected and only the
    ''' check marks show state.
    ''' </summary>
    Private Sub DataCheckedLBV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
        Me.ClearSelected()
    End Sub
End Class
