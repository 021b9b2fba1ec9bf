' Stand-in for the Infragistics WinForms grid and its drop-down combo (Infragistics.Win.UltraWinGrid)
' and the data source component (Infragistics.Win.UltraWinDataSource). The grid is built on the
' plain WinForms DataGridView, the combo on ComboBox; only the members MARS calls.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinEditors

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AllowAddNew
        [Default]
        Yes
        No
    End Enum

    Public Enum AutoFitStyle
        None
        ExtendLastColumn
    End Enum

    Public Enum AddNewBoxStyle
        [Default]
        Compact
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortSingle
        SortMulti
    End Enum

    ''' <summary>
    ''' Only CheckBox, Button, DateWithSpin and Currency change a column in this stub: a check box,
    ''' a button, a short-date format or a two-decimal format. DateWithSpin shows no spin buttons.
    ''' The drop-down styles and DateTime give a plain text cell unless an editor control is set. In
    ''' Infragistics, each of these styles gives the cell its own editor.
    ''' </summary>
    Public Enum ColumnStyle
        [Default]
        CheckBox
        DropDown
        DropDownList
        DropDownValidate
        Button
        DateWithSpin
        DateTime
        Currency
    End Enum

    Public Enum CellDisplayStyle
        [Default]
        FormattedText
        PlainText
    End Enum

    Public Enum Activation
        AllowEdit
        NoEdit
    End Enum

    Public Enum Nullable
        Automatic
        Disallow
    End Enum

    Public Enum SortIndicator
        None
        Ascending
    End Enum

    Public Enum RowLayoutSizing
        None
        Both
    End Enum

    Public Enum InvalidValueBehavior
        [Default]
        RetainValueAndFocus
    End Enum

    Public Enum FilterUIType
        [Default]
        HeaderIcons
    End Enum

    Public Enum FilterOperatorDefaultValue
        Equals
    End Enum

    Public Enum FilterClearButtonLocation
        [Default]
        RowAndCell
    End Enum

    Public Enum CellClickAction
        [Default]
        CellSelect
    End Enum

    Public Enum ButtonDisplayStyle
        Always
    End Enum

    Public Enum UltraComboStyle
        DropDown
        DropDownList
    End Enum

    Public Enum RowPropertyCategories
        None
        Appearances
    End Enum

    Public Class ColumnHeader
        Private ReadOnly _column As UltraGridColumn
        Private _caption As String
        Private _enabled As Boolean = True

        Friend Sub New(ByVal column As UltraGridColumn)
            _column = column
        End Sub

        ''' <summary>The header text; the column's key when none was given.</summary>
        Public Property Caption() As String
            Get
                Return If(_caption, _column.Key)
            End Get
            Set(ByVal value As String)
                _caption = value
                _column.Changed()
            End Set
        End Property

        ''' <summary>The column's place among the band's columns, left to right.</summary>
        Public Property VisiblePosition() As Integer

        ''' <summary>A disabled header does not sort when clicked.</summary>
        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                _column.Changed()
            End Set
        End Property

        ''' <summary>
        ''' This is only stored, and nothing in this stub reads it. In Infragistics, a fixed header
        ''' keeps its column in place when the grid scrolls sideways, provided the layout's
        ''' UseFixedHeaders is on.
        ''' </summary>
        Public Property Fixed() As Boolean
    End Class

    ''' <summary>
    ''' Every member is only stored. This stub orders columns by VisiblePosition alone. In
    ''' Infragistics, these origins, spans and preferred sizes place each cell and label when the
    ''' band's UseRowLayout is on.
    ''' </summary>
    Public Class RowLayoutColumnInfo
        Public Property AllowLabelSizing() As RowLayoutSizing
        Public Property LabelSpan() As Integer
        Public Property OriginX() As Integer
        Public Property OriginY() As Integer
        Public Property PreferredCellSize() As Size
        Public Property PreferredLabelSize() As Size
        Public Property SpanX() As Integer
        Public Property SpanY() As Integer
    End Class

    ''' <summary>
    ''' A column of a band. A key that names a column of the bound table shows that column; any other
    ''' key is an unbound column whose cells the program fills. Settings made after binding show at once.
    ''' </summary>
    Public Class UltraGridColumn
        Private _hidden As Boolean
        Private _width As Integer
        Private _cellActivation As Activation
        Private _gridColumn As DataGridViewColumn
        Private _grid As UltraGrid

        Public Sub New(ByVal key As String)
            Me.Key = key
            Header = New ColumnHeader(Me)
            RowLayoutColumnInfo = New RowLayoutColumnInfo
        End Sub

        Public Sub New(ByVal key As String, ByVal index As Integer)
            Me.New(key)
        End Sub

        Public Sub New(ByVal key As String, ByVal index As Integer, ByVal valueList As Object, ByVal sortedIndex As Integer, ByVal sortIndicator As SortIndicator, ByVal hidden As Boolean)
            Me.New(key)
            Me.SortIndicator = sortIndicator
            _hidden = hidden
        End Sub

        Public ReadOnly Property Key() As String
        Public ReadOnly Property Header() As ColumnHeader
        Public ReadOnly Property RowLayoutColumnInfo() As RowLayoutColumnInfo
        Public Property SortIndicator() As SortIndicator

        Public Property Hidden() As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value
                Changed()
            End Set
        End Property

        Public Property Width() As Integer
            Get
                If _gridColumn IsNot Nothing Then Return _gridColumn.Width
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        ''' <summary>NoEdit makes the column's cells read-only.</summary>
        Public Property CellActivation() As Activation
            Get
                Return _cellActivation
            End Get
            Set(ByVal value As Activation)
                _cellActivation = value
                Changed()
            End Set
        End Property

        ''' <summary>The control that edits the cells: a combo gives a drop-down of its list, a calendar combo dates, a password box masked text.</summary>
        Public Property EditorControl() As Control
        Public Property Style() As ColumnStyle
        Public Property DefaultCellValue() As Object
        Public Property Format() As String = ""
        Public Property NullText() As String = ""
        Public Property MaxLength() As Integer
        Public Property CellMultiLine() As DefaultableBoolean
        Public Property CellAppearance() As Appearance
        Public Property CellButtonAppearance() As Appearance
        ''' <summary>
        ''' AllowRowFiltering, AutoSizeEdit, ButtonDisplayStyle, CellClickAction, CellDisplayStyle,
        ''' InvalidValueBehavior, the three mask settings, Nullable and TabStop are only stored, and
        ''' nothing in this stub reads them. In Infragistics they change how cells are edited and
        ''' shown; MaskInput, for example, limits what a cell accepts.
        ''' </summary>
        Public Property AllowRowFiltering() As DefaultableBoolean
        Public Property AutoSizeEdit() As DefaultableBoolean
        Public Property ButtonDisplayStyle() As ButtonDisplayStyle
        Public Property CellClickAction() As CellClickAction
        Public Property CellDisplayStyle() As CellDisplayStyle
        Public Property InvalidValueBehavior() As InvalidValueBehavior
        Public Property MaskDataMode() As UltraWinMaskedEdit.MaskMode
        Public Property MaskDisplayMode() As UltraWinMaskedEdit.MaskMode
        Public Property MaskInput() As String = ""
        Public Property Nullable() As Nullable
        Public Property TabStop() As Boolean = True

        ''' <summary>Added by the grid for a table column the layout did not name.</summary>
        Friend Property AddedByBinding() As Boolean

        Friend ReadOnly Property GridColumn() As DataGridViewColumn
            Get
                Return _gridColumn
            End Get
        End Property

        Friend ReadOnly Property IsPassword() As Boolean
            Get
                Return TypeOf EditorControl Is TextBox AndAlso CType(EditorControl, TextBox).PasswordChar <> Nothing
            End Get
        End Property

        Friend Sub Changed()
            If _grid IsNot Nothing Then _grid.ApplyColumn(Me)
        End Sub

        ''' <summary>Makes the grid column that shows this one (bound to dataColumn, or unbound when Nothing).</summary>
        Friend Function CreateGridColumn(ByVal grid As UltraGrid, ByVal dataColumn As DataColumn) As DataGridViewColumn
            Dim c As DataGridViewColumn
            If TypeOf EditorControl Is UltraCombo OrElse TypeOf EditorControl Is UltraComboEditor Then
                c = New DataGridViewComboBoxColumn With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing}
            ElseIf Style = ColumnStyle.CheckBox OrElse (dataColumn IsNot Nothing AndAlso dataColumn.DataType Is GetType(Boolean)) Then
                c = New DataGridViewCheckBoxColumn
            ElseIf Style = ColumnStyle.Button Then
                c = New DataGridViewButtonColumn With {.Text = NullText}
            Else
                Dim t As New DataGridViewTextBoxColumn
                If MaxLength > 0 Then t.MaxInputLength = MaxLength
                c = t
            End If
            c.Name = Key
            If dataColumn IsNot Nothing Then
                c.DataPropertyName = dataColumn.ColumnName
            ElseIf TypeOf c Is DataGridViewCheckBoxColumn Then
                c.ValueType = GetType(Boolean)
            End If
            If Format <> "" Then
                c.DefaultCellStyle.Format = Format
            ElseIf TypeOf EditorControl Is UltraWinSchedule.UltraCalendarCombo OrElse Style = ColumnStyle.DateWithSpin Then
                c.DefaultCellStyle.Format = "d"
            ElseIf Style = ColumnStyle.Currency Then
                c.DefaultCellStyle.Format = "N2"
            End If
            If NullText <> "" Then c.DefaultCellStyle.NullValue = NullText
            If CellMultiLine = DefaultableBoolean.True Then c.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            If CellAppearance IsNot Nothing Then CellAppearance.ApplyTo(c.DefaultCellStyle, grid.Font)
            Return c
        End Function

        Friend Sub Attach(ByVal grid As UltraGrid, ByVal gridColumn As DataGridViewColumn)
            If TypeOf EditorControl Is UltraCombo Then
                RemoveHandler CType(EditorControl, UltraCombo).ListSourceChanged, AddressOf EditorListChanged
                AddHandler CType(EditorControl, UltraCombo).ListSourceChanged, AddressOf EditorListChanged
            End If
            _grid = grid
            _gridColumn = gridColumn
            SetEditorList()
        End Sub

        Friend Sub Detach()
            If TypeOf EditorControl Is UltraCombo Then RemoveHandler CType(EditorControl, UltraCombo).ListSourceChanged, AddressOf EditorListChanged
            _grid = Nothing
            _gridColumn = Nothing
        End Sub

        Private Sub EditorListChanged(ByVal sender As Object, ByVal e As EventArgs)
            SetEditorList()
        End Sub

        ''' <summary>The editor control's list: each item's value and the text it shows.</summary>
        Private Function EditorList() As List(Of KeyValuePair(Of Object, String))
            Dim list As New List(Of KeyValuePair(Of Object, String))
            If TypeOf EditorControl Is UltraComboEditor Then
                For Each item As ValueListItem In CType(EditorControl, UltraComboEditor).Items
                    list.Add(New KeyValuePair(Of Object, String)(item.DataValue, item.DisplayText))
                Next
            ElseIf TypeOf EditorControl Is UltraCombo Then
                Dim combo As UltraCombo = CType(EditorControl, UltraCombo)
                Dim table As DataTable = CType(combo.ListSource, DataTable)
                If table Is Nothing OrElse Not table.Columns.Contains(combo.ValueMember) Then Return list
                Dim shown As String = If(table.Columns.Contains(combo.DisplayMember), combo.DisplayMember, combo.ValueMember)
                For Each r As DataRow In table.Rows
                    If r.RowState <> DataRowState.Deleted Then list.Add(New KeyValuePair(Of Object, String)(r(combo.ValueMember), r(shown).ToString()))
                Next
            End If
            Return list
        End Function

        ''' <summary>The text that the editor control's list shows for a value, or Nothing when its list has no such value.</summary>
        Friend Function DisplayTextFor(ByVal value As Object) As String
            For Each item As KeyValuePair(Of Object, String) In EditorList()
                If ValueListItemsCollection.ValuesEqual(item.Key, value) Then Return item.Value
            Next
            Return Nothing
        End Function

        ''' <summary>The value of the editor control's list item that shows the given text, or Nothing.</summary>
        Friend Function ValueForText(ByVal text As String) As Object
            For Each item As KeyValuePair(Of Object, String) In EditorList()
                If item.Value = text Then Return item.Key
            Next
            Return Nothing
        End Function

        ''' <summary>Gives a drop-down column the list of its editor control.</summary>
        Private Sub SetEditorList()
            Dim c As DataGridViewComboBoxColumn = TryCast(_gridColumn, DataGridViewComboBoxColumn)
            If c Is Nothing Then Return
            If TypeOf EditorControl Is UltraCombo Then
                Dim combo As UltraCombo = CType(EditorControl, UltraCombo)
                c.DataSource = Nothing
                c.ValueMember = ""
                c.DisplayMember = ""
                If combo.ListSource Is Nothing Then Return
                c.DataSource = combo.ListSource
                c.ValueMember = combo.ValueMember
                c.DisplayMember = If(combo.DisplayMember <> "", combo.DisplayMember, combo.ValueMember)
            Else
                c.DataSource = New List(Of ValueListItem)(CType(EditorControl, UltraComboEditor).Items)
                c.ValueMember = "DataValue"
                c.DisplayMember = "DisplayText"
            End If
        End Sub
    End Class

    Public Class ColumnsCollection
        Inherits Collection(Of UltraGridColumn)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                For Each c As UltraGridColumn In Me
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New KeyNotFoundException("No column has the key '" & key & "'.")
            End Get
        End Property

        Public Sub AddRange(ByVal columns() As Object)
            For Each c As UltraGridColumn In columns
                Add(c)
            Next
        End Sub

        Friend Function Exists(ByVal key As String) As Boolean
            For Each c As UltraGridColumn In Me
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
    End Class

    ''' <summary>What the grid's user may do; every change is shown at once.</summary>
    Public Class UltraGridOverride
        Private ReadOnly _changed As Action
        Private _allowAddNew As AllowAddNew
        Private _allowDelete As DefaultableBoolean
        Private _allowUpdate As DefaultableBoolean
        Private _headerClickAction As HeaderClickAction
        Private _rowAppearance As Appearance

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Private Sub Notify()
            If _changed IsNot Nothing Then _changed()
        End Sub

        ''' <summary>Anything but No (Default too, as in Infragistics) lets the user add rows (the add box's button).</summary>
        Public Property AllowAddNew() As AllowAddNew
            Get
                Return _allowAddNew
            End Get
            Set(ByVal value As AllowAddNew)
                _allowAddNew = value
                Notify()
            End Set
        End Property

        ''' <summary>Anything but False (Default too) lets the user delete selected rows (Delete key).</summary>
        Public Property AllowDelete() As DefaultableBoolean
            Get
                Return _allowDelete
            End Get
            Set(ByVal value As DefaultableBoolean)
                _allowDelete = value
                Notify()
            End Set
        End Property

        ''' <summary>False makes every cell read-only.</summary>
        Public Property AllowUpdate() As DefaultableBoolean
            Get
                Return _allowUpdate
            End Get
            Set(ByVal value As DefaultableBoolean)
                _allowUpdate = value
                Notify()
            End Set
        End Property

        ''' <summary>SortSingle or SortMulti sorts by a column when its header is clicked.</summary>
        Public Property HeaderClickAction() As HeaderClickAction
            Get
                Return _headerClickAction
            End Get
            Set(ByVal value As HeaderClickAction)
                _headerClickAction = value
                Notify()
            End Set
        End Property

        Public Property RowAppearance() As Appearance
            Get
                Return _rowAppearance
            End Get
            Set(ByVal value As Appearance)
                _rowAppearance = value
                Notify()
            End Set
        End Property

        ''' <summary>
        ''' These four filter settings are only stored, so this stub shows no filter icons or filter
        ''' row. In Infragistics, AllowRowFiltering set to True lets the user filter rows from the
        ''' grid itself.
        ''' </summary>
        Public Property AllowRowFiltering() As DefaultableBoolean
        Public Property FilterClearButtonLocation() As FilterClearButtonLocation
        Public Property FilterOperatorDefaultValue() As FilterOperatorDefaultValue
        Public Property FilterUIType() As FilterUIType
    End Class

    Public Class UltraGridBand
        Private ReadOnly _columns As New ColumnsCollection
        Private ReadOnly _override As UltraGridOverride
        Private _colHeadersVisible As Boolean = True

        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            Me.Key = key
            _override = New UltraGridOverride(AddressOf OnChanged)
        End Sub

        Friend Changed As Action

        Private Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub

        Public ReadOnly Property Key() As String

        Public ReadOnly Property Columns() As ColumnsCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Override() As UltraGridOverride
            Get
                Return _override
            End Get
        End Property

        Public Property ColHeadersVisible() As Boolean
            Get
                Return _colHeadersVisible
            End Get
            Set(ByVal value As Boolean)
                _colHeadersVisible = value
                OnChanged()
            End Set
        End Property

        Public Property AddButtonCaption() As String = ""
        Public Property ColHeaderLines() As Integer = 1
        Public Property UseRowLayout() As Boolean
    End Class

    Public Class BandsCollection
        Inherits Collection(Of UltraGridBand)

        Private ReadOnly _changed As Action

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraGridBand)
            MyBase.InsertItem(index, item)
            item.Changed = _changed
            If _changed IsNot Nothing Then _changed()
        End Sub
    End Class

    Public Class AddNewBox
        Public Property Hidden() As Boolean = True
        ''' <summary>
        ''' Prompt and Style are only stored; the stub's add box shows only its button. In
        ''' Infragistics, the prompt text appears in the add-new box.
        ''' </summary>
        Public Property Prompt() As String = ""
        Public Property Style() As AddNewBoxStyle
        Public Property ButtonStyle() As UIElementButtonStyle
    End Class

    ''' <summary>The grid's layout: its bands (band 0 lays out the bound table), what the user may do, and the add box.</summary>
    Public Class UltraGridLayout
        Private ReadOnly _bands As BandsCollection
        Private ReadOnly _override As UltraGridOverride
        Private ReadOnly _changed As Action
        Private _autoFitStyle As AutoFitStyle

        Friend Sub New(ByVal changed As Action)
            _changed = changed
            _bands = New BandsCollection(changed)
            _override = New UltraGridOverride(changed)
        End Sub

        Public ReadOnly Property Bands() As BandsCollection
            Get
                Return _bands
            End Get
        End Property

        ''' <summary>The designer's way of adding bands: the same collection as Bands.</summary>
        Public ReadOnly Property BandsSerializer() As BandsCollection
            Get
                Return _bands
            End Get
        End Property

        Public ReadOnly Property Override() As UltraGridOverride
            Get
                Return _override
            End Get
        End Property

        ''' <summary>ExtendLastColumn widens the last visible column to fill the grid.</summary>
        Public Property AutoFitStyle() As AutoFitStyle
            Get
                Return _autoFitStyle
            End Get
            Set(ByVal value As AutoFitStyle)
                _autoFitStyle = value
                If _changed IsNot Nothing Then _changed()
            End Set
        End Property

        Public ReadOnly Property AddNewBox() As New AddNewBox
        ''' <summary>
        ''' This is only stored. Headers are never fixed here, unlike Infragistics, where this
        ''' setting turns on fixed columns.
        ''' </summary>
        Public Property UseFixedHeaders() As Boolean
    End Class

    ''' <summary>A cell: the value of one column in one row.</summary>
    Public Class UltraGridCell
        Private ReadOnly _row As UltraGridRow
        Private ReadOnly _key As String

        Friend Sub New(ByVal row As UltraGridRow, ByVal key As String)
            _row = row
            _key = key
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Column() As UltraGridColumn
            Get
                If _row.Band Is Nothing OrElse Not _row.Band.Columns.Exists(_key) Then Return Nothing
                Return _row.Band.Columns(_key)
            End Get
        End Property

        ''' <summary>
        ''' A bound column's value is read from and written to the row's data (Nothing writes DBNull);
        ''' an unbound column's value is kept in the grid cell.
        ''' </summary>
        Public Property Value() As Object
            Get
                Dim drv As DataRowView = TryCast(_row.ListObject, DataRowView)
                If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(_key) Then Return drv(_key)
                If _row.GridRow IsNot Nothing Then Return _row.GridRow.Cells(_key).Value
                Throw New KeyNotFoundException("No column has the key '" & _key & "'.")
            End Get
            Set(ByVal value As Object)
                Dim drv As DataRowView = TryCast(_row.ListObject, DataRowView)
                If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(_key) Then
                    drv(_key) = If(value, DBNull.Value)
                    If _row.GridRow IsNot Nothing AndAlso _row.GridRow.DataGridView IsNot Nothing Then _row.GridRow.DataGridView.InvalidateRow(_row.GridRow.Index)
                ElseIf _row.GridRow IsNot Nothing Then
                    _row.GridRow.Cells(_key).Value = value
                Else
                    Throw New KeyNotFoundException("No column has the key '" & _key & "'.")
                End If
            End Set
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly _row As UltraGridRow

        Friend Sub New(ByVal row As UltraGridRow)
            _row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridCell
            Get
                Return New UltraGridCell(_row, key)
            End Get
        End Property
    End Class

    ''' <summary>A row of the grid, or the chosen row of a combo; ListObject is its DataRowView.</summary>
    Public Class UltraGridRow
        Private ReadOnly _gridRow As DataGridViewRow
        Private ReadOnly _listObject As Object
        Private ReadOnly _band As UltraGridBand

        Friend Sub New(ByVal gridRow As DataGridViewRow, ByVal band As UltraGridBand)
            _gridRow = gridRow
            _listObject = gridRow.DataBoundItem
            _band = band
        End Sub

        Friend Sub New(ByVal listObject As Object, ByVal band As UltraGridBand)
            _listObject = listObject
            _band = band
        End Sub

        Public ReadOnly Property Cells() As CellsCollection
            Get
                Return New CellsCollection(Me)
            End Get
        End Property

        Public ReadOnly Property ListObject() As Object
            Get
                Return _listObject
            End Get
        End Property

        Public ReadOnly Property Index() As Integer
            Get
                Return If(_gridRow Is Nothing, -1, _gridRow.Index)
            End Get
        End Property

        Friend ReadOnly Property Band() As UltraGridBand
            Get
                Return _band
            End Get
        End Property

        Friend ReadOnly Property GridRow() As DataGridViewRow
            Get
                Return _gridRow
            End Get
        End Property
    End Class

    ''' <summary>The grid's data rows (the new-row line is not one).</summary>
    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _grid.DataRows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return _grid.DataRows(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return _grid.DataRows.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell() As UltraGridCell
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
    End Class

    Friend Module BindingData
        ''' <summary>The table that a data source and member name: a DataSet's table (the first when no member), a DataTable, or a DataView's table.</summary>
        Friend Function TableOf(ByVal dataSource As Object, ByVal dataMember As String) As DataTable
            If TypeOf dataSource Is DataSet Then
                Dim ds As DataSet = CType(dataSource, DataSet)
                If dataMember <> "" AndAlso ds.Tables.Contains(dataMember) Then Return ds.Tables(dataMember)
                If dataMember = "" AndAlso ds.Tables.Count > 0 Then Return ds.Tables(0)
                Return Nothing
            End If
            If TypeOf dataSource Is DataTable Then Return CType(dataSource, DataTable)
            If TypeOf dataSource Is DataView Then Return CType(dataSource, DataView).Table
            Return Nothing
        End Function
    End Module

    ''' <summary>
    ''' A grid that shows and edits the table it is bound to (DataSource and DataMember, or
    ''' SetDataBinding): its Text as a caption above, the rows in a DataGridView, and the add box's
    ''' button below. Band 0 of DisplayLayout lays out the columns (order, captions, hidden, editors);
    ''' table columns the layout does not name are added after them (hidden when SetDataBinding is
    ''' told so). Override decides whether the user may add rows (the add box's button), delete them
    ''' (Delete key) and change them. Raises InitializeRow for each row shown, AfterCellUpdate when a
    ''' cell's value changes, and DoubleClickRow.
    ''' </summary>
    Public Class UltraGrid
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _layout As UltraGridLayout
        Private ReadOnly _view As GridView
        Private ReadOnly _caption As New Label With {.Dock = DockStyle.Top, .Height = 18, .Visible = False, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ControlDark, .ForeColor = SystemColors.ControlLightLight}
        Private ReadOnly _addBox As New Panel With {.Dock = DockStyle.Bottom, .Height = 26, .Visible = False}
        Private ReadOnly _addButton As New Misc.UltraButton With {.Left = 2, .Top = 2, .Height = 22, .Width = 140}
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _binding As Boolean
        Private _initializing As Boolean
        Private _band As UltraGridBand

        Public Event InitializeRow As EventHandler(Of InitializeRowEventArgs)
        Public Event AfterCellUpdate As EventHandler(Of CellEventArgs)
        Public Event DoubleClickRow As EventHandler(Of DoubleClickRowEventArgs)

        Public Sub New()
            _view = New GridView(Me)
            _layout = New UltraGridLayout(AddressOf ApplyLayout)
            _addBox.Controls.Add(_addButton)
            AddHandler _addButton.Click, AddressOf AddButton_Click
            Controls.Add(_view)
            Controls.Add(_caption)
            Controls.Add(_addBox)
        End Sub

        ''' <summary>The DataGridView that shows the rows.</summary>
        Friend ReadOnly Property View() As DataGridView
            Get
                Return _view
            End Get
        End Property

        Public ReadOnly Property DisplayLayout() As UltraGridLayout
            Get
                Return _layout
            End Get
        End Property

        ''' <summary>The caption shown above the rows.</summary>
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                _caption.Text = value
                _caption.Visible = Not String.IsNullOrEmpty(value)
            End Set
        End Property

        Public Property DataSource() As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                SetDataBinding(value, _dataMember)
            End Set
        End Property

        Public Property DataMember() As String
            Get
                Return _dataMember
            End Get
            Set(ByVal value As String)
                SetDataBinding(_dataSource, value)
            End Set
        End Property

        ''' <summary>The data rows shown.</summary>
        Public ReadOnly Property Rows() As RowsCollection
            Get
                Return New RowsCollection(Me)
            End Get
        End Property

        Friend ReadOnly Property DataRows() As List(Of UltraGridRow)
            Get
                Dim list As New List(Of UltraGridRow)
                For Each r As DataGridViewRow In _view.Rows
                    If Not r.IsNewRow Then list.Add(New UltraGridRow(r, _band))
                Next
                Return list
            End Get
        End Property

        ''' <summary>Binds the grid to a DataSet's table (dataMember; the first table when empty), a DataTable or a DataView.</summary>
        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String, Optional ByVal hideNewColumns As Boolean = False)
            _dataSource = dataSource
            _dataMember = If(dataMember, "")
            Dim table As DataTable = TableOf(dataSource, _dataMember)
            _binding = True
            Try
                _view.DataSource = Nothing
                _view.DataMember = ""
                For Each c As UltraGridColumn In If(_band Is Nothing, New List(Of UltraGridColumn), New List(Of UltraGridColumn)(_band.Columns))
                    c.Detach()
                    If c.AddedByBinding Then _band.Columns.Remove(c)
                Next
                _view.Columns.Clear()
                If table IsNot Nothing Then
                    If _layout.Bands.Count = 0 Then _layout.Bands.Add(New UltraGridBand(table.TableName, -1))
                    _band = _layout.Bands(0)
                    Dim nextPosition As Integer = 0
                    For Each c As UltraGridColumn In _band.Columns
                        nextPosition = Math.Max(nextPosition, c.Header.VisiblePosition + 1)
                    Next
                    For Each dc As DataColumn In table.Columns
                        If Not _band.Columns.Exists(dc.ColumnName) Then
                            Dim c As New UltraGridColumn(dc.ColumnName) With {.AddedByBinding = True, .Hidden = hideNewColumns}
                            c.Header.VisiblePosition = nextPosition
                            nextPosition += 1
                            _band.Columns.Add(c)
                        End If
                    Next
                    Dim ordered As New List(Of UltraGridColumn)(_band.Columns)
                    Dim positions As New Dictionary(Of UltraGridColumn, Integer)
                    For i As Integer = 0 To ordered.Count - 1
                        positions(ordered(i)) = ordered(i).Header.VisiblePosition * 10000 + i
                    Next
                    ordered.Sort(Function(a, b) positions(a).CompareTo(positions(b)))
                    For Each c As UltraGridColumn In ordered
                        Dim dc As DataColumn = If(table.Columns.Contains(c.Key), table.Columns(c.Key), Nothing)
                        Dim gc As DataGridViewColumn = c.CreateGridColumn(Me, dc)
                        _view.Columns.Add(gc)
                        c.Attach(Me, gc)
                    Next
                    ' Source before member: Mono's grid, once it has a handle, drops the member when its source changes.
                    _view.DataSource = dataSource
                    If TypeOf dataSource Is DataSet Then _view.DataMember = table.TableName
                End If
            Finally
                _binding = False
            End Try
            ApplyLayout()
            If _band IsNot Nothing Then
                For Each c As UltraGridColumn In _band.Columns
                    ' The rows keep their table's order (MARS selects them in it): sorting the bound view
                    ' would move a row while its key is typed, which Mono's grid cannot follow.
                    If c.SortIndicator = SortIndicator.Ascending AndAlso c.GridColumn IsNot Nothing AndAlso c.GridColumn.DataPropertyName <> "" Then
                        c.GridColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
                    End If
                Next
            End If
            For Each r As DataGridViewRow In _view.Rows
                RaiseInitializeRow(r)
            Next
        End Sub

        ''' <summary>Ends the edit in progress and commits the current row to the bound table.</summary>
        Public Sub UpdateData()
            _view.EndEdit()
            Dim cm As BindingManagerBase = Manager()
            If cm IsNot Nothing Then cm.EndCurrentEdit()
        End Sub

        Private Function Manager() As BindingManagerBase
            If _view.DataSource Is Nothing OrElse _view.BindingContext Is Nothing Then Return Nothing
            Return _view.BindingContext(_view.DataSource, _view.DataMember)
        End Function

        ''' <summary>The add box's button: a new row of the bound table (with each column's DefaultCellValue) to type into.</summary>
        Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim table As DataTable = TableOf(_dataSource, _dataMember)
            If table Is Nothing Then Return
            UpdateData()
            Dim row As DataRow = table.NewRow()
            If _band IsNot Nothing Then
                For Each c As UltraGridColumn In _band.Columns
                    If c.DefaultCellValue IsNot Nothing AndAlso table.Columns.Contains(c.Key) Then row(c.Key) = c.DefaultCellValue
                Next
            End If
            table.Rows.Add(row)
            _view.Focus()
            For Each r As DataGridViewRow In _view.Rows
                Dim drv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
                If drv IsNot Nothing AndAlso drv.Row Is row Then
                    For Each cell As DataGridViewCell In r.Cells
                        If cell.Visible AndAlso Not cell.ReadOnly Then
                            _view.CurrentCell = cell
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Raises InitializeRow once for each row the grid makes (the grid makes its rows afresh when
        ''' it binds or its list is reset, and the unbound cells start empty each time).
        ''' </summary>
        Friend Sub RaiseInitializeRow(ByVal r As DataGridViewRow)
            If _binding OrElse r.IsNewRow OrElse r.Index < 0 OrElse r.Tag Is InitializedMark Then Return
            r.Tag = InitializedMark
            _initializing = True
            Try
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(New UltraGridRow(r, _band)))
            Finally
                _initializing = False
            End Try
        End Sub

        Private Shared ReadOnly InitializedMark As New Object

        ''' <summary>Values that InitializeRow's handler sets are not cell updates.</summary>
        Friend Sub RaiseAfterCellUpdate(ByVal rowIndex As Integer, ByVal columnIndex As Integer)
            If _binding OrElse _initializing Then Return
            RaiseEvent AfterCellUpdate(Me, New CellEventArgs(New UltraGridCell(New UltraGridRow(_view.Rows(rowIndex), _band), _view.Columns(columnIndex).Name)))
        End Sub

        ''' <summary>A drop-down cell that was given an item's text (not a value of the list) is given that item's value.</summary>
        Friend Sub StoreListValue(ByVal rowIndex As Integer, ByVal columnIndex As Integer)
            Dim c As UltraGridColumn = LayoutColumn(_view.Columns(columnIndex))
            Dim cell As New UltraGridCell(New UltraGridRow(_view.Rows(rowIndex), _band), _view.Columns(columnIndex).Name)
            Dim v As Object = cell.Value
            If c Is Nothing OrElse v Is Nothing OrElse IsDBNull(v) OrElse c.DisplayTextFor(v) IsNot Nothing Then Return
            Dim stored As Object = c.ValueForText(v.ToString())
            If stored IsNot Nothing Then cell.Value = stored
        End Sub

        Friend Sub RaiseDoubleClickRow(ByVal rowIndex As Integer)
            RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(New UltraGridRow(_view.Rows(rowIndex), _band)))
        End Sub

        ''' <summary>Shows the layout's settings on the grid.</summary>
        Private Sub ApplyLayout()
            If _layout Is Nothing OrElse _binding Then Return
            Dim o As UltraGridOverride = _layout.Override
            Dim canAdd As Boolean = o.AllowAddNew <> AllowAddNew.No
            _addBox.Visible = canAdd AndAlso Not _layout.AddNewBox.Hidden
            _view.AllowUserToDeleteRows = o.AllowDelete <> DefaultableBoolean.False
            _view.ReadOnly = o.AllowUpdate = DefaultableBoolean.False
            _addButton.Enabled = _view.DataSource IsNot Nothing
            Dim firstBand As UltraGridBand = If(_band, If(_layout.Bands.Count > 0, _layout.Bands(0), Nothing))
            If firstBand IsNot Nothing Then
                _addButton.Text = If(firstBand.AddButtonCaption <> "", firstBand.AddButtonCaption, "Add " & firstBand.Key)
                _addButton.Width = TextRenderer.MeasureText(_addButton.Text, _addButton.Font).Width + 24
            End If
            If _band IsNot Nothing Then
                _view.ColumnHeadersVisible = _band.ColHeadersVisible
                If _band.ColHeaderLines > 1 Then
                    _view.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                    _view.ColumnHeadersHeight = _band.ColHeaderLines * Font.Height + 8
                End If
                Dim rowAppearance As Appearance = If(_band.Override.RowAppearance, o.RowAppearance)
                If rowAppearance IsNot Nothing Then rowAppearance.ApplyTo(_view.RowsDefaultCellStyle, Font)
                Dim lastVisible As DataGridViewColumn = Nothing
                For Each c As UltraGridColumn In _band.Columns
                    ApplyColumn(c)
                    If c.GridColumn IsNot Nothing AndAlso Not c.Hidden Then
                        If lastVisible Is Nothing OrElse c.GridColumn.DisplayIndex > lastVisible.DisplayIndex Then lastVisible = c.GridColumn
                    End If
                Next
                If lastVisible IsNot Nothing AndAlso _layout.AutoFitStyle = AutoFitStyle.ExtendLastColumn Then lastVisible.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        End Sub

        Friend Sub ApplyColumn(ByVal c As UltraGridColumn)
            Dim gc As DataGridViewColumn = c.GridColumn
            If gc Is Nothing Then Return
            gc.Visible = Not c.Hidden
            gc.HeaderText = c.Header.Caption
            If c.Width > 0 AndAlso gc.Width <> c.Width Then gc.Width = c.Width
            If c.CellActivation = Activation.NoEdit Then gc.ReadOnly = True
            ' SortMulti gives the same one-column header sort as SortSingle, because DataGridView
            ' sorts by one column at a time. Infragistics lets the user add further columns to the
            ' sort.
            Dim sortable As Boolean = c.Header.Enabled AndAlso (_layout.Override.HeaderClickAction = HeaderClickAction.SortSingle OrElse _layout.Override.HeaderClickAction = HeaderClickAction.SortMulti)
            Try
                gc.SortMode = If(sortable, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            Catch ex As InvalidOperationException
                gc.SortMode = DataGridViewColumnSortMode.NotSortable
            End Try
        End Sub

        Friend Function LayoutColumn(ByVal gridColumn As DataGridViewColumn) As UltraGridColumn
            If _band Is Nothing OrElse gridColumn Is Nothing Then Return Nothing
            For Each c As UltraGridColumn In _band.Columns
                If c.GridColumn Is gridColumn Then Return c
            Next
            Return Nothing
        End Function

        ''' <summary>A new row starts with each column's DefaultCellValue.</summary>
        Friend Sub SetDefaultValues(ByVal row As DataGridViewRow)
            If _band Is Nothing Then Return
            For Each c As UltraGridColumn In _band.Columns
                If c.DefaultCellValue IsNot Nothing AndAlso c.GridColumn IsNot Nothing Then row.Cells(c.GridColumn.Index).Value = c.DefaultCellValue
            Next
        End Sub

        ''' <summary>Leaving the grid commits the row being edited, so the bound table holds it.</summary>
        Friend Sub CommitOnLeave()
            Try
                UpdateData()
            Catch ex As Exception When TypeOf ex Is DataException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidOperationException
                ' The row breaks a rule of its table; it stays being edited.
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The DataGridView inside an UltraGrid: it reports its rows and cells to the grid and shows cells the way the layout says.</summary>
    Friend Class GridView
        Inherits DataGridView

        Private ReadOnly _owner As UltraGrid

        Public Sub New(ByVal owner As UltraGrid)
            _owner = owner
            Dock = DockStyle.Fill
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            BackgroundColor = SystemColors.Window
            RowHeadersWidth = 24
        End Sub

        Protected Overrides Sub OnRowsAdded(ByVal e As DataGridViewRowsAddedEventArgs)
            MyBase.OnRowsAdded(e)
            For i As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
                If i < Rows.Count Then _owner.RaiseInitializeRow(Rows(i))
            Next
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            For Each r As DataGridViewRow In Rows
                _owner.RaiseInitializeRow(r)
            Next
        End Sub

        Protected Overrides Sub OnDefaultValuesNeeded(ByVal e As DataGridViewRowEventArgs)
            MyBase.OnDefaultValuesNeeded(e)
            _owner.SetDefaultValues(e.Row)
        End Sub

        Private _editCell As Point = New Point(-1, -1)
        Private _editStartValue As Object

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            _editCell = New Point(e.ColumnIndex, e.RowIndex)
            _editStartValue = Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End Sub

        ''' <summary>A cell left with the value it had when its edit began is not updated.</summary>
        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If _editCell = New Point(e.ColumnIndex, e.RowIndex) Then
                _editCell = New Point(-1, -1)
                Dim v As Object = Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If ValueListItemsCollection.ValuesEqual(v, _editStartValue) AndAlso (v Is Nothing OrElse _editStartValue Is Nothing OrElse v.GetType() Is _editStartValue.GetType()) Then Return
            End If
            If TypeOf Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then _owner.StoreListValue(e.RowIndex, e.ColumnIndex)
            _owner.RaiseAfterCellUpdate(e.RowIndex, e.ColumnIndex)
        End Sub

        ''' <summary>A check box takes effect when clicked, not when the cell is left.</summary>
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private _downCell As HitTestInfo = HitTestInfo.Nowhere
        Private _downAt As Point

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            _downCell = HitTest(e.X, e.Y)
            If _downCell.Type = DataGridViewHitTestType.Cell Then _downAt = GetCellDisplayRectangle(_downCell.ColumnIndex, _downCell.RowIndex, False).Location
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>
        ''' A click stays on the cell the mouse went down on: going down on another row can scroll the
        ''' grid to the cell, and Mono finds the clicked cell again under the pointer.
        ''' </summary>
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            If _downCell.Type = DataGridViewHitTestType.Cell AndAlso _downCell.RowIndex < Rows.Count AndAlso _downCell.ColumnIndex < Columns.Count Then
                Dim now As Rectangle = GetCellDisplayRectangle(_downCell.ColumnIndex, _downCell.RowIndex, False)
                If Not now.IsEmpty Then e = New MouseEventArgs(e.Button, e.Clicks, e.X + now.X - _downAt.X, e.Y + now.Y - _downAt.Y, e.Delta)
            End If
            MyBase.OnMouseClick(e)
        End Sub

        Protected Overrides Sub OnCellMouseUp(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseUp(e)
            If TypeOf CurrentCell Is DataGridViewCheckBoxCell AndAlso IsCurrentCellInEditMode AndAlso Not Equals(CurrentCell.EditedFormattedValue, CurrentCell.FormattedValue) Then EndEdit()
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < Rows.Count AndAlso Not Rows(e.RowIndex).IsNewRow Then _owner.RaiseDoubleClickRow(e.RowIndex)
        End Sub

        ''' <summary>Button cells are drawn with their caption on one line, so that it shows in a low row.</summary>
        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            e.PaintBackground(e.CellBounds, False)
            Dim r As Rectangle = Rectangle.Inflate(e.CellBounds, -2, -2)
            ControlPaint.DrawButton(e.Graphics, r, ButtonState.Normal)
            Dim c As UltraGridColumn = _owner.LayoutColumn(Columns(e.ColumnIndex))
            Dim f As Font = If(c IsNot Nothing AndAlso c.CellButtonAppearance IsNot Nothing, c.CellButtonAppearance.FontFor(e.CellStyle.Font), Nothing)
            Dim caption As String = If(e.FormattedValue, "").ToString()
            If caption = "" AndAlso c IsNot Nothing Then caption = c.NullText
            TextRenderer.DrawText(e.Graphics, caption, If(f, e.CellStyle.Font), r, SystemColors.ControlText,
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            e.Handled = True
        End Sub

        Private _painting As Boolean

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            _painting = True
            Try
                MyBase.OnPaint(e)
            Finally
                _painting = False
            End Try
        End Sub

        ''' <summary>
        ''' Password columns show stars; drop-down columns show their list's text. Mono's grid reads "&" in the
        ''' text it paints as a mnemonic, so there it is doubled to show as stored; an editor or a print gets it as stored.
        ''' </summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.ColumnIndex < 0 Then Return
            Dim c As UltraGridColumn = _owner.LayoutColumn(Columns(e.ColumnIndex))
            If c Is Nothing OrElse e.Value Is Nothing OrElse IsDBNull(e.Value) Then Return
            If c.IsPassword Then
                e.Value = New String(CType(c.EditorControl, TextBox).PasswordChar, e.Value.ToString().Length)
                e.FormattingApplied = True
            ElseIf TypeOf Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                ' A value shows as its list's text; a value the list lacks shows as it is.
                Dim shown As Object = c.DisplayTextFor(e.Value)
                e.Value = If(shown, e.Value).ToString()
                e.FormattingApplied = True
            End If
            If _painting AndAlso TypeOf e.Value Is String Then e.Value = CStr(e.Value).Replace("&", "&&")
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            Dim box As TextBox = TryCast(e.Control, TextBox)
            If box Is Nothing Then Return
            Dim c As UltraGridColumn = _owner.LayoutColumn(CurrentCell.OwningColumn)
            box.PasswordChar = If(c IsNot Nothing AndAlso c.IsPassword, CType(c.EditorControl, TextBox).PasswordChar, Nothing)
        End Sub

        ''' <summary>A value that a column cannot show or take leaves the cell as it was rather than raising an error box.</summary>
        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            MyBase.OnDataError(False, e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            _owner.CommitOnLeave()
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down over a bound table (SetDataBinding, ValueMember, DisplayMember). Value is the chosen
    ''' row's ValueMember value, else the typed text, else Nothing; setting it chooses the row holding
    ''' that value. SelectedRow is the chosen row. With LimitToList, leaving it with text that no row
    ''' shows raises ItemNotInList.
    ''' </summary>
    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize

        ''' <summary>
        ''' The combo is a plain ComboBox showing one text per row, and this layout is not used to
        ''' draw it. Infragistics' UltraCombo drops down a grid of the band's columns.
        ''' </summary>
        Private ReadOnly _layout As New UltraGridLayout(Nothing)
        Private _lastValue As Object
        Private _table As DataTable
        Private _rebinding As Boolean
        Private _refusedText As String

        Public Event ValueChanged As EventHandler
        Public Event ItemNotInList As EventHandler(Of ValidationErrorEventArgs)
        Friend Event ListSourceChanged As EventHandler

        Public Sub New()
            ' Its own binding context: combos over the same table choose rows independently.
            BindingContext = New BindingContext
            MyBase.DropDownStyle = ComboBoxStyle.DropDown
        End Sub

        Public ReadOnly Property DisplayLayout() As UltraGridLayout
            Get
                Return _layout
            End Get
        End Property

        ''' <summary>
        ''' This is only stored, so typed text keeps its case here. Infragistics converts the typed
        ''' characters to the given casing.
        ''' </summary>
        Public Property CharacterCasing() As CharacterCasing
        Public Property LimitToList() As Boolean

        Public Shadows Property DropDownStyle() As UltraComboStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, UltraComboStyle.DropDownList, UltraComboStyle.DropDown)
            End Get
            Set(ByVal value As UltraComboStyle)
                MyBase.DropDownStyle = If(value = UltraComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Friend ReadOnly Property ListSource() As Object
            Get
                Return _table
            End Get
        End Property

        ''' <summary>Lists the rows of a DataSet's table (dataMember), a DataTable or a DataView's table; the value chosen is kept when its row is still there.</summary>
        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String, Optional ByVal hideNewColumns As Boolean = False)
            ' hideNewColumns is ignored here, since the combo lists only one column.
            _table = TableOf(dataSource, If(dataMember, ""))
            Rebind(Sub() MyBase.DataSource = _table)
        End Sub

        Public Property Value() As Object
            Get
                If SelectedIndex >= 0 Then
                    If ValueMember <> "" Then Return SelectedValue
                    Return GetItemText(SelectedItem)
                End If
                If Text <> "" Then Return Text
                Return Nothing
            End Get
            Set(ByVal value As Object)
                RestoreValue(value)
                CheckValueChanged()
            End Set
        End Property

        ''' <summary>The chosen row and its cells, or Nothing.</summary>
        Public ReadOnly Property SelectedRow() As UltraGridRow
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return New UltraGridRow(Items(SelectedIndex), If(_layout.Bands.Count > 0, _layout.Bands(0), Nothing))
            End Get
        End Property

        Private Sub RestoreValue(ByVal value As Object)
            Dim index As Integer = -1
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso ValueMember <> "" Then
                For i As Integer = 0 To Items.Count - 1
                    If ValueListItemsCollection.ValuesEqual(FilterItemOnProperty(Items(i), ValueMember), value) Then
                        index = i
                        Exit For
                    End If
                Next
            End If
            SelectedIndex = index
            If index < 0 Then
                SelectedIndex = -1
                Text = If(value Is Nothing OrElse IsDBNull(value) OrElse MyBase.DropDownStyle = ComboBoxStyle.DropDownList, "", value.ToString())
            End If
        End Sub

        Private Sub CheckValueChanged()
            If _rebinding Then Return
            Dim v As Object = Value
            If ValueListItemsCollection.ValuesEqual(v, _lastValue) AndAlso (v Is Nothing OrElse _lastValue Is Nothing OrElse v.GetType() Is _lastValue.GetType()) Then Return
            _lastValue = v
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The column shown; the value chosen is kept.</summary>
        Public Shadows Property DisplayMember() As String
            Get
                Return MyBase.DisplayMember
            End Get
            Set(ByVal value As String)
                Rebind(Sub() MyBase.DisplayMember = value)
            End Set
        End Property

        ''' <summary>The column whose value Value gives; the value chosen is kept.</summary>
        Public Shadows Property ValueMember() As String
            Get
                Return MyBase.ValueMember
            End Get
            Set(ByVal value As String)
                Rebind(Sub() MyBase.ValueMember = value)
            End Set
        End Property

        ''' <summary>Changes the list (which chooses its first row) and chooses again the value chosen before.</summary>
        Private Sub Rebind(ByVal change As Action)
            Dim keep As Object = Value
            _rebinding = True
            Try
                change()
                If _table IsNot Nothing Then RestoreValue(keep)
            Finally
                _rebinding = False
            End Try
            CheckValueChanged()
            RaiseEvent ListSourceChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckValueChanged()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _refusedText = Nothing
            CheckValueChanged()
        End Sub

        ''' <summary>A combo being left has chosen the row its typed text names, as the control chooses it while the text is typed.</summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            ChooseTypedRow()
            MyBase.OnLeave(e)
        End Sub

        Private Function ChooseTypedRow() As Boolean
            If SelectedIndex >= 0 AndAlso Text = GetItemText(SelectedItem) Then Return True
            For i As Integer = 0 To Items.Count - 1
                If String.Equals(GetItemText(Items(i)), Text, StringComparison.CurrentCultureIgnoreCase) Then
                    SelectedIndex = i
                    Return True
                End If
            Next
            Return False
        End Function

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            ' Only a combo being left is checked; closing the form validates every control.
            If Not ContainsFocus Then Return
            If ChooseTypedRow() Then Return
            If Not LimitToList Then Return
            ' Refused once already: the focus stays without asking again.
            If _refusedText IsNot Nothing AndAlso _refusedText = Text Then
                e.Cancel = True
                Return
            End If
            Dim args As New ValidationErrorEventArgs(Text)
            RaiseEvent ItemNotInList(Me, args)
            If args.RetainFocus Then
                e.Cancel = True
                _refusedText = Text
            Else
                Value = Nothing
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinDataSource

    Public Class UltraDataColumn
        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key() As String
    End Class

    Public Class UltraDataColumnsCollection
        Inherits Collection(Of UltraDataColumn)

        Public Sub AddRange(ByVal columns() As Object)
            For Each c As UltraDataColumn In columns
                Add(c)
            Next
        End Sub
    End Class

    Public Class UltraDataBand
        Public ReadOnly Property Columns() As New UltraDataColumnsCollection
    End Class

    ''' <summary>A data source component that holds the columns of its band.</summary>
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Band() As New UltraDataBand

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
