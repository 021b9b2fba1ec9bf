''' <summary>
''' Defines a strongly typed DataSet with one table, SearchTable, whose rows combine an activity
''' record with the person, membership, category and account details stored beside it.
''' ActivityDataset owns the table and caches a reference to it in tableSearchTable.
''' SearchTableDataTable caches one DataColumn reference per column, and the typed properties of
''' SearchTableRow index the row through those references. Both caches go stale whenever the Tables
''' or Columns collections are rebuilt, so construction, cloning, XML reading and table removal all
''' end by calling InitVars. The table creates rows through NewRow and NewRowFromBuilder, so each
''' row it makes is a SearchTableRow. It also raises each row event a second time with a typed
''' SearchTableRowChangeEvent.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThrough(), _
System.ComponentModel.DesignerCategory("code"), _
System.ComponentModel.ToolboxItem(True)> _
Public Class ActivityDataset
    Inherits DataSet

    ''' <summary>
    ''' Cached typed view of Tables("SearchTable"). InitClass or InitVars sets it, and SchemaChanged
    ''' refreshes it after a removal. It stays Nothing when a deserialized schema has no table by
    ''' that name, and the SearchTable property then returns Nothing.
    ''' </summary>
    Private tableSearchTable As SearchTableDataTable

    ''' <summary>
    ''' Builds the whole schema in code through InitClass rather than from XML, so a new instance
    ''' always starts with one empty SearchTable and its key constraint.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
        ' One handler serves both collections. SchemaChanged reacts only to removals, so the
        ' Tables.Add made inside InitClass would trigger nothing even if the handler were attached
        ' first.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Serialization constructor. It reads the schema text stored under the "XmlSchema" key and
    ''' rebuilds the typed table from it. VB calls the parameterless DataSet constructor implicitly
    ''' here, so nothing is set up before this body runs. If the key is missing,
    ''' SerializationInfo.GetValue throws a SerializationException and no instance is produced.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' When a schema string is present, the typed table is rebuilt from that schema. A Nothing
        ' value falls back to the schema that InitClass builds in code.
        If Not strSchema Is Nothing Then

            ' A scratch DataSet that receives only the schema. Its tables are plain DataTable
            ' objects, which is why the code below wraps and merges them instead of using them
            ' directly.
            Dim ds As DataSet = New DataSet
            Dim schemaReader As System.Xml.XmlTextReader = New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
            ' With Prohibit, the reader throws an XmlException if the schema text contains a DTD,
            ' instead of processing it.
            schemaReader.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            ds.ReadXmlSchema(schemaReader)

            ' The wrapped table gets only the table-level settings from the copy constructor and
            ' no columns. The columns arrive later through Merge. The typed table is added first
            ' so that Merge finds a table with a matching name and fills it, rather than adding a
            ' plain DataTable.
            If Not ds.Tables("SearchTable") Is Nothing Then
                Me.Tables.Add(New SearchTableDataTable(ds.Tables("SearchTable")))
            End If

            ' The dataset-level settings are copied before Merge, so the merged tables sit under
            ' the same name, namespace, locale and case rules as the schema that was written out.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False plus MissingSchemaAction.Add copies the columns and
            ' constraints of ds, and any extra tables, into this dataset. The typed SearchTable
            ' gets its columns at this step.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' This must come after Merge. Only then do the named columns exist, so the column
            ' fields of SearchTableDataTable can be bound. Calling it earlier would leave every
            ' one of them Nothing.
            InitVars()

        Else
            InitClass()
        End If

        ' Loads the serialized rows into the tables now in place. The schema must therefore be
        ' complete before this call, or the row data would have no columns to match.
        Me.GetSerializationData(info, context)
        ' The handlers are attached only after all schema work is done, the same as in the public
        ' constructor.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Hidden from the property grid, but the designer serializes the table's contents. The getter
    ''' returns the cached field, so it reflects the last InitClass or InitVars call.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property SearchTable() As SearchTableDataTable
        Get
            Return Me.tableSearchTable
        End Get
    End Property

    ''' <summary>
    ''' The base Clone creates a new instance of this runtime type and copies the structure, without
    ''' rows, into it. The cached table reference of the copy may still point at a table the copy no
    ''' longer holds, so InitVars rebinds it by name.
    ''' </summary>
    Public Overrides Function Clone() As DataSet

        Dim cln As ActivityDataset = CType(MyBase.Clone, ActivityDataset)
        cln.InitVars()
        Return cln

    End Function

    ''' <summary>
    ''' Returning False keeps the Tables collection out of designer code generation, because
    ''' InitClass recreates the table whenever an instance is constructed.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The same applies to Relations. This dataset defines no relations in code, so there is
    ''' nothing to regenerate.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Runs when the dataset is read back through its IXmlSerializable support. Reset removes every
    ''' table and relation, including the typed table, so tableSearchTable is stale from here until
    ''' the InitVars call at the end.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)

        Me.Reset()
        Dim ds As DataSet = New DataSet
        ' ReadXml brings in whatever schema and data the XML holds, into an untyped scratch
        ' DataSet first. The typed table is then set up from that scratch copy, as in the
        ' serialization constructor.
        ds.ReadXml(reader)

        ' If the XML has no table named SearchTable, no typed table is added. InitVars then leaves
        ' tableSearchTable as Nothing, and any other tables still come across through Merge.
        If Not ds.Tables("SearchTable") Is Nothing Then
            Me.Tables.Add(New SearchTableDataTable(ds.Tables("SearchTable")))
        End If

        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        ' The order of steps matches the serialization constructor: the typed table is added, the
        ' settings are copied, Merge fills the columns and rows, and InitVars binds the cached
        ' fields last.
        Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
        InitVars()

    End Sub

    ''' <summary>
    ''' Produces the schema as an XmlSchema object. It writes the current schema as text into
    ''' memory, then parses that text back, so the result matches exactly what WriteXmlSchema emits.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema

        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Writing leaves the stream at its end, so the position must go back to 0 before reading.
        ' Without this, XmlSchema.Read would see an empty document.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)

    End Function

    ''' <summary>
    ''' Rebinds the cached table field by name, then lets the table rebind its own column fields. If
    ''' a table named SearchTable exists but is a plain DataTable, CType throws
    ''' InvalidCastException. If no such table exists, the field becomes Nothing and the column step
    ''' is skipped.
    ''' </summary>
    Friend Sub InitVars()

        Me.tableSearchTable = CType(Me.Tables("SearchTable"), SearchTableDataTable)
        If Not Me.tableSearchTable Is Nothing Then
            Me.tableSearchTable.InitVars()
        End If

    End Sub

    ''' <summary>
    ''' Sets the dataset-level defaults and then creates the typed table. These defaults are what a
    ''' freshly constructed instance, or the serialization fallback, starts with.
    ''' </summary>
    Private Sub InitClass()
        ' The dataset name and namespace are written into XML output. The table copy constructor
        ' compares its own namespace against this one to decide whether to keep a separate value.
        Me.DataSetName = "ActivityDataset"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ActivityDataset.xsd"
        ' The fixed en-US locale governs string comparison, sorting and expression parsing in
        ' every table that inherits it, whatever culture the machine runs under.
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        ' With CaseSensitive False, Select, Find and unique checks on string columns ignore case,
        ' so "smith" and "Smith" compare as equal.
        Me.CaseSensitive = False
        ' EnforceConstraints True makes the ActivityID primary key checked on every add or edit. A
        ' duplicate key raises a ConstraintException.
        Me.EnforceConstraints = True

        Me.tableSearchTable = New SearchTableDataTable
        Me.Tables.Add(Me.tableSearchTable)
    End Sub

    ''' <summary>
    ''' The designer finds this method by reflection. False stops it from serializing the
    ''' SearchTable property separately from the dataset's own data.
    ''' </summary>
    Private Function ShouldSerializeSearchTable() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only removals call InitVars. After one, the cached table or its columns may be gone, and
    ''' rebinding by name sets the field to Nothing when the table has left. Adds and refreshes are
    ''' ignored, so a table added later under this name is not picked up until the next InitVars
    ''' call.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            InitVars()
        End If
    End Sub

    ''' <summary>
    ''' A single delegate signature serves all four row events of SearchTableDataTable. Each one
    ''' passes the typed table as sender and a SearchTableRowChangeEvent as data.
    ''' </summary>
    Public Delegate Sub SearchTableRowChangeEventHandler(ByVal sender As Object, ByVal e As SearchTableRowChangeEvent)

    ''' <summary>
    ''' The typed table. The private column fields let SearchTableRow reach each column without a
    ''' name lookup on every access. IEnumerable lets callers loop over the rows with For Each
    ''' directly on the table.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SearchTableDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Each column field is set either by InitClass, when the columns are built in code, or by
        ''' InitVars, when they are bound by name to columns that already exist. A column missing
        ''' from a loaded schema leaves its field Nothing, and rows then cannot read that column
        ''' through its typed property.
        ''' </summary>
        Private columnActivityID As DataColumn
        Private columnNameKey As DataColumn
        Private columnActivityDate As DataColumn
        Private columnActivityCategory As DataColumn
        Private columnParticipation As DataColumn
        Private columnCount As DataColumn
        Private columnHours As DataColumn
        Private columnAmount As DataColumn
        Private columnActivityInformation As DataColumn
        Private columnAccountNumber As DataColumn
        Private columnActivityBatch As DataColumn
        Private columnComments As DataColumn
        Private columnLookupFlag As DataColumn
        Private columnHonorific As DataColumn
        Private columnFirstName As DataColumn
        Private columnLastName As DataColumn
        Private columnTitle As DataColumn
        Private columnCompany As DataColumn
        Private columnStreetAddress As DataColumn
        Private columnCity As DataColumn
        Private columnState As DataColumn
        Private columnZip As DataColumn
        Private columnCountry As DataColumn
        Private columnMainPhone As DataColumn
        Private columnAltPhone As DataColumn
        Private columnMainEmail As DataColumn
        Private columnAltEmail As DataColumn
        Private columnMembershipStatus As DataColumn
        Private columnMembershipCategory As DataColumn
        Private columnJoinDate As DataColumn
        Private columnMembershipDate As DataColumn
        Private columnExpirationDate As DataColumn
        Private columnCategoryDescription As DataColumn
        Private columnCategoryTypeDescription As DataColumn
        Private columnAccountDescription As DataColumn
        Private columnMaximumCapacity As DataColumn
        Private columnStartDate As DataColumn
        Private columnParticipationDescription As DataColumn

        ''' <summary>
        ''' Used by InitClass of the dataset and by CreateInstance. It always produces the full set
        ''' of 38 columns with the name SearchTable.
        ''' </summary>
        Friend Sub New()
            MyBase.New("SearchTable")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copy constructor for schema-driven loading. It copies table-level settings only, with no
        ''' columns, constraints or rows. The argument must belong to a DataSet because
        ''' table.DataSet is dereferenced, and both callers pass a table taken from ds.Tables.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' A setting is copied only when the source table overrides its dataset's value.
            ' Otherwise the new table keeps inheriting the value from whichever DataSet it is
            ' added to.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name. Two different CultureInfo instances for
            ' "en-US" therefore count as equal, and no override is set.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts rows, not a column value. The Count column is reached through CountColumn and the
        ''' Count property of each row.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The Friend column accessors exist for SearchTableRow. Each returns the cached field as
        ''' set by the latest InitClass or InitVars, so it can be Nothing if that column was absent
        ''' from a loaded schema.
        ''' </summary>
        Friend ReadOnly Property ActivityIDColumn() As DataColumn
            Get
                Return Me.columnActivityID
            End Get
        End Property

        Friend ReadOnly Property NameKeyColumn() As DataColumn
            Get
                Return Me.columnNameKey
            End Get
        End Property

        Friend ReadOnly Property ActivityDateColumn() As DataColumn
            Get
                Return Me.columnActivityDate
            End Get
        End Property

        Friend ReadOnly Property ActivityCategoryColumn() As DataColumn
            Get
                Return Me.columnActivityCategory
            End Get
        End Property

        Friend ReadOnly Property ParticipationColumn() As DataColumn
            Get
                Return Me.columnParticipation
            End Get
        End Property

        Friend ReadOnly Property CountColumn() As DataColumn
            Get
                Return Me.columnCount
            End Get
        End Property

        Friend ReadOnly Property HoursColumn() As DataColumn
            Get
                Return Me.columnHours
            End Get
        End Property

        Friend ReadOnly Property AmountColumn() As DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property

        Friend ReadOnly Property ActivityInformationColumn() As DataColumn
            Get
                Return Me.columnActivityInformation
            End Get
        End Property

        Friend ReadOnly Property AccountNumberColumn() As DataColumn
            Get
                Return Me.columnAccountNumber
            End Get
        End Property

        Friend ReadOnly Property ActivityBatchColumn() As DataColumn
            Get
                Return Me.columnActivityBatch
            End Get
        End Property

        Friend ReadOnly Property CommentsColumn() As DataColumn
            Get
                Return Me.columnComments
            End Get
        End Property

        Friend ReadOnly Property LookupFlagColumn() As DataColumn
            Get
                Return Me.columnLookupFlag
            End Get
        End Property

        Friend ReadOnly Property HonorificColumn() As DataColumn
            Get
                Return Me.columnHonorific
            End Get
        End Property

        Friend ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Friend ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Friend ReadOnly Property TitleColumn() As DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property

        Friend ReadOnly Property CompanyColumn() As DataColumn
            Get
                Return Me.columnCompany
            End Get
        End Property

        Friend ReadOnly Property StreetAddressColumn() As DataColumn
            Get
                Return Me.columnStreetAddress
            End Get
        End Property

        Friend ReadOnly Property CityColumn() As DataColumn
            Get
                Return Me.columnCity
            End Get
        End Property

        Friend ReadOnly Property StateColumn() As DataColumn
            Get
                Return Me.columnState
            End Get
        End Property

        Friend ReadOnly Property ZipColumn() As DataColumn
            Get
                Return Me.columnZip
            End Get
        End Property

        Friend ReadOnly Property CountryColumn() As DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property

        Friend ReadOnly Property MainPhoneColumn() As DataColumn
            Get
                Return Me.columnMainPhone
            End Get
        End Property

        Friend ReadOnly Property AltPhoneColumn() As DataColumn
            Get
                Return Me.columnAltPhone
            End Get
        End Property

        Friend ReadOnly Property MainEmailColumn() As DataColumn
            Get
                Return Me.columnMainEmail
            End Get
        End Property

        Friend ReadOnly Property AltEmailColumn() As DataColumn
            Get
                Return Me.columnAltEmail
            End Get
        End Property

        Friend ReadOnly Property MembershipStatusColumn() As DataColumn
            Get
                Return Me.columnMembershipStatus
            End Get
        End Property

        Friend ReadOnly Property MembershipCategoryColumn() As DataColumn
            Get
                Return Me.columnMembershipCategory
            End Get
        End Property

        Friend ReadOnly Property JoinDateColumn() As DataColumn
            Get
                Return Me.columnJoinDate
            End Get
        End Property

        Friend ReadOnly Property MembershipDateColumn() As DataColumn
            Get
                Return Me.columnMembershipDate
            End Get
        End Property

        Friend ReadOnly Property ExpirationDateColumn() As DataColumn
            Get
                Return Me.columnExpirationDate
            End Get
        End Property

        Friend ReadOnly Property CategoryDescriptionColumn() As DataColumn
            Get
                Return Me.columnCategoryDescription
            End Get
        End Property

        Friend ReadOnly Property CategoryTypeDescriptionColumn() As DataColumn
            Get
                Return Me.columnCategoryTypeDescription
            End Get
        End Property

        Friend ReadOnly Property AccountDescriptionColumn() As DataColumn
            Get
                Return Me.columnAccountDescription
            End Get
        End Property

        Friend ReadOnly Property MaximumCapacityColumn() As DataColumn
            Get
                Return Me.columnMaximumCapacity
            End Get
        End Property

        Friend ReadOnly Property StartDateColumn() As DataColumn
            Get
                Return Me.columnStartDate
            End Get
        End Property

        Friend ReadOnly Property ParticipationDescriptionColumn() As DataColumn
            Get
                Return Me.columnParticipationDescription
            End Get
        End Property

        ''' <summary>
        ''' Positional indexer. An index outside 0 to Count minus 1 throws IndexOutOfRangeException
        ''' from Rows. The cast succeeds for rows made by this table, because NewRowFromBuilder
        ''' always builds a SearchTableRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As SearchTableRow
            Get
                Return CType(Me.Rows(index), SearchTableRow)
            End Get
        End Property

        ''' <summary>
        ''' The OnRow overrides raise these events after the standard DataTable events, and only
        ''' when at least one handler is attached.
        ''' </summary>
        Public Event SearchTableRowChanged As SearchTableRowChangeEventHandler

        Public Event SearchTableRowChanging As SearchTableRowChangeEventHandler

        Public Event SearchTableRowDeleted As SearchTableRowChangeEventHandler

        Public Event SearchTableRowDeleting As SearchTableRowChangeEventHandler

        ''' <summary>
        ''' Adds a row already built with NewSearchTableRow. Rows.Add throws ArgumentException if
        ''' the row belongs to another table or is already in this one.
        ''' </summary>
        Public Overloads Sub AddSearchTableRow(ByVal row As SearchTableRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds, fills and adds a row in one call. The parameters follow column order, minus
        ''' ActivityID. The Date, Integer, Short and Double parameters cannot carry DBNull, so
        ''' leaving one of those columns empty takes a call to its Set...Null method after the row
        ''' is added.
        ''' </summary>
        Public Overloads Function AddSearchTableRow(ByVal NameKey As Integer, ByVal ActivityDate As Date, ByVal ActivityCategory As String, ByVal Participation As String, ByVal Count As Short, ByVal Hours As Double, ByVal Amount As Double, ByVal ActivityInformation As String, ByVal AccountNumber As String, ByVal ActivityBatch As String, ByVal Comments As String, ByVal LookupFlag As String, ByVal Honorific As String, ByVal FirstName As String, ByVal LastName As String, ByVal Title As String, ByVal Company As String, ByVal StreetAddress As String, ByVal City As String, ByVal State As String, ByVal Zip As String, ByVal Country As String, ByVal MainPhone As String, ByVal AltPhone As String, ByVal MainEmail As String, ByVal AltEmail As String, ByVal MembershipStatus As String, ByVal MembershipCategory As String, ByVal JoinDate As Date, ByVal MembershipDate As Date, ByVal ExpirationDate As Date, ByVal CategoryDescription As String, ByVal CategoryTypeDescription As String, ByVal AccountDescription As String, ByVal MaximumCapacity As Integer, ByVal StartDate As Date, ByVal ParticipationDescription As String) As SearchTableRow
            Dim rowSearchTableRow As SearchTableRow = CType(Me.NewRow, SearchTableRow)
            ' The array holds 38 entries for the 38 columns, and its order must match the order of
            ' Columns.Add in InitClass. ItemArray skips Nothing entries and keeps the column's
            ' current value. The leading Nothing therefore leaves the ActivityID that NewRow
            ' assigned by auto-increment, and a String argument passed as Nothing leaves that
            ' column as DBNull.
            rowSearchTableRow.ItemArray = New Object() {Nothing, NameKey, ActivityDate, ActivityCategory, Participation, Count, Hours, Amount, ActivityInformation, AccountNumber, ActivityBatch, Comments, LookupFlag, Honorific, FirstName, LastName, Title, Company, StreetAddress, City, State, Zip, Country, MainPhone, AltPhone, MainEmail, AltEmail, MembershipStatus, MembershipCategory, JoinDate, MembershipDate, ExpirationDate, CategoryDescription, CategoryTypeDescription, AccountDescription, MaximumCapacity, StartDate, ParticipationDescription}
            ' Adding runs constraint checks, so a duplicate ActivityID raises ConstraintException
            ' here. Auto-increment avoids that unless a caller has set ActivityID by hand.
            Me.Rows.Add(rowSearchTableRow)
            Return rowSearchTableRow
        End Function

        ''' <summary>
        ''' Looks up a row by the primary key that InitClass sets on ActivityID, and returns Nothing
        ''' when no row has that key. Rows.Find throws MissingPrimaryKeyException on a table that
        ''' has no primary key.
        ''' </summary>
        Public Function FindByActivityID(ByVal ActivityID As Integer) As SearchTableRow
            Return CType(Me.Rows.Find(New Object() {ActivityID}), SearchTableRow)
        End Function

        ''' <summary>
        ''' Enumerates over Rows. The items are declared as Object but are SearchTableRow instances
        ''' at run time, so a For Each loop can type its variable as SearchTableRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone starts from CreateInstance and copies this table's structure without
        ''' rows. The column fields may then refer to columns the copy does not use, so InitVars
        ''' rebinds them by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As SearchTableDataTable = CType(MyBase.Clone, SearchTableDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets the base class create the typed class when it clones or copies, instead of a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SearchTableDataTable
        End Function

        ''' <summary>
        ''' Binds every column field by name to the current Columns collection. A name that is not
        ''' present gives Nothing, without any error.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnActivityID = MyBase.Columns("ActivityID")
            Me.columnNameKey = MyBase.Columns("NameKey")
            Me.columnActivityDate = MyBase.Columns("ActivityDate")
            Me.columnActivityCategory = MyBase.Columns("ActivityCategory")
            Me.columnParticipation = MyBase.Columns("Participation")
            Me.columnCount = MyBase.Columns("Count")
            Me.columnHours = MyBase.Columns("Hours")
            Me.columnAmount = MyBase.Columns("Amount")
            Me.columnActivityInformation = MyBase.Columns("ActivityInformation")
            Me.columnAccountNumber = MyBase.Columns("AccountNumber")
            Me.columnActivityBatch = MyBase.Columns("ActivityBatch")
            Me.columnComments = MyBase.Columns("Comments")
            Me.columnLookupFlag = MyBase.Columns("LookupFlag")
            Me.columnHonorific = MyBase.Columns("Honorific")
            Me.columnFirstName = MyBase.Columns("FirstName")
            Me.columnLastName = MyBase.Columns("LastName")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnCompany = MyBase.Columns("Company")
            Me.columnStreetAddress = MyBase.Columns("StreetAddress")
            Me.columnCity = MyBase.Columns("City")
            Me.columnState = MyBase.Columns("State")
            Me.columnZip = MyBase.Columns("Zip")
            Me.columnCountry = MyBase.Columns("Country")
            Me.columnMainPhone = MyBase.Columns("MainPhone")
            Me.columnAltPhone = MyBase.Columns("AltPhone")
            Me.columnMainEmail = MyBase.Columns("MainEmail")
            Me.columnAltEmail = MyBase.Columns("AltEmail")
            Me.columnMembershipStatus = MyBase.Columns("MembershipStatus")
            Me.columnMembershipCategory = MyBase.Columns("MembershipCategory")
            Me.columnJoinDate = MyBase.Columns("JoinDate")
            Me.columnMembershipDate = MyBase.Columns("MembershipDate")
            Me.columnExpirationDate = MyBase.Columns("ExpirationDate")
            Me.columnCategoryDescription = MyBase.Columns("CategoryDescription")
            Me.columnCategoryTypeDescription = MyBase.Columns("CategoryTypeDescription")
            Me.columnAccountDescription = MyBase.Columns("AccountDescription")
            Me.columnMaximumCapacity = MyBase.Columns("MaximumCapacity")
            Me.columnStartDate = MyBase.Columns("StartDate")
            Me.columnParticipationDescription = MyBase.Columns("ParticipationDescription")
        End Sub

        ''' <summary>
        ''' Builds the 38 columns in a fixed order. That order is the ItemArray order used by
        ''' AddSearchTableRow, so adding, removing or moving a column here means updating that array
        ''' and its parameter list as well.
        ''' </summary>
        Private Sub InitClass()
            ' With MappingType.Element, each column is written as a child element of the row in
            ' XML output, rather than as an attribute.
            Me.columnActivityID = New DataColumn("ActivityID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityID)
            Me.columnNameKey = New DataColumn("NameKey", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNameKey)
            Me.columnActivityDate = New DataColumn("ActivityDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityDate)
            Me.columnActivityCategory = New DataColumn("ActivityCategory", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityCategory)
            Me.columnParticipation = New DataColumn("Participation", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParticipation)
            Me.columnCount = New DataColumn("Count", GetType(System.Int16), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount)
            Me.columnHours = New DataColumn("Hours", GetType(System.Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHours)
            Me.columnAmount = New DataColumn("Amount", GetType(System.Double), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount)
            Me.columnActivityInformation = New DataColumn("ActivityInformation", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityInformation)
            Me.columnAccountNumber = New DataColumn("AccountNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountNumber)
            Me.columnActivityBatch = New DataColumn("ActivityBatch", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityBatch)
            Me.columnComments = New DataColumn("Comments", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments)
            Me.columnLookupFlag = New DataColumn("LookupFlag", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLookupFlag)
            Me.columnHonorific = New DataColumn("Honorific", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHonorific)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastName)
            Me.columnTitle = New DataColumn("Title", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnCompany = New DataColumn("Company", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany)
            Me.columnStreetAddress = New DataColumn("StreetAddress", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStreetAddress)
            Me.columnCity = New DataColumn("City", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCity)
            Me.columnState = New DataColumn("State", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnZip = New DataColumn("Zip", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZip)
            Me.columnCountry = New DataColumn("Country", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountry)
            Me.columnMainPhone = New DataColumn("MainPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMainPhone)
            Me.columnAltPhone = New DataColumn("AltPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltPhone)
            Me.columnMainEmail = New DataColumn("MainEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMainEmail)
            Me.columnAltEmail = New DataColumn("AltEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltEmail)
            Me.columnMembershipStatus = New DataColumn("MembershipStatus", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMembershipStatus)
            Me.columnMembershipCategory = New DataColumn("MembershipCategory", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMembershipCategory)
            Me.columnJoinDate = New DataColumn("JoinDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinDate)
            Me.columnMembershipDate = New DataColumn("MembershipDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMembershipDate)
            Me.columnExpirationDate = New DataColumn("ExpirationDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpirationDate)
            Me.columnCategoryDescription = New DataColumn("CategoryDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryDescription)
            Me.columnCategoryTypeDescription = New DataColumn("CategoryTypeDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoryTypeDescription)
            Me.columnAccountDescription = New DataColumn("AccountDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountDescription)
            Me.columnMaximumCapacity = New DataColumn("MaximumCapacity", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaximumCapacity)
            Me.columnStartDate = New DataColumn("StartDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartDate)
            Me.columnParticipationDescription = New DataColumn("ParticipationDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParticipationDescription)

            ' The isPrimaryKey argument True makes this constraint set the table's PrimaryKey to
            ' ActivityID, which FindByActivityID relies on.
            Me.Constraints.Add(New UniqueConstraint("ActivityDatasetKey1", New DataColumn() {Me.columnActivityID}, True))
            ' The default seed 0 and step 1 apply, so three rows added without setting ActivityID
            ' get 0, 1 and 2. NewRow assigns the value, which is why the new row already has its
            ' key before it is added.
            Me.columnActivityID.AutoIncrement = True
            ' These two settings restate what the primary key already requires: no DBNull and no
            ' duplicate values in ActivityID.
            Me.columnActivityID.AllowDBNull = False
            Me.columnActivityID.Unique = True
        End Sub

        ''' <summary>
        ''' Returns a detached row that already has its auto-increment key. It joins the table only
        ''' through AddSearchTableRow or Rows.Add, and until then it is not counted or found by
        ''' Find.
        ''' </summary>
        Public Function NewSearchTableRow() As SearchTableRow
            Return CType(Me.NewRow, SearchTableRow)
        End Function

        ''' <summary>
        ''' NewRow calls this method, and it is what makes every row of this table a SearchTableRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SearchTableRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable which row class to use where it needs the row type, for example when it
        ''' creates typed arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SearchTableRow)
        End Function

        ''' <summary>
        ''' The base call comes first, so plain RowChanged handlers run before the typed ones. The
        ''' handler check skips creating the argument object when no one has subscribed. RaiseEvent
        ''' itself already does nothing in that case.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SearchTableRowChangedEvent) Is Nothing) Then
                RaiseEvent SearchTableRowChanged(Me, New SearchTableRowChangeEvent(CType(e.Row, SearchTableRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before a change is committed. As with the plain RowChanging event, an exception
        ''' thrown by a handler stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SearchTableRowChangingEvent) Is Nothing) Then
                RaiseEvent SearchTableRowChanging(Me, New SearchTableRowChangeEvent(CType(e.Row, SearchTableRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires once the row is in the Deleted state. Reading its current values at that point
        ''' throws DeletedRowInaccessibleException, so handlers should use Action or the original
        ''' row version.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SearchTableRowDeletedEvent) Is Nothing) Then
                RaiseEvent SearchTableRowDeleted(Me, New SearchTableRowChangeEvent(CType(e.Row, SearchTableRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before deletion, while the row's values can still be read. An exception thrown by
        ''' a handler stops the delete.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SearchTableRowDeletingEvent) Is Nothing) Then
                RaiseEvent SearchTableRowDeleting(Me, New SearchTableRowChangeEvent(CType(e.Row, SearchTableRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that change at once. The row is detached and no
        ''' Deleted row is left behind for a later update to send.
        ''' </summary>
        Public Sub RemoveSearchTableRow(ByVal row As SearchTableRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    ''' <summary>
    ''' The typed row. Each property casts the stored Object to the column's .NET type, and the
    ''' getters of nullable columns turn the InvalidCastException caused by DBNull into a
    ''' StrongTypingException. Callers test IsXxxNull before reading any column that may be empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SearchTableRow
        Inherits DataRow

        ''' <summary>
        ''' Set once in the constructor to the owning typed table. Every property goes through it to
        ''' reach its cached column.
        ''' </summary>
        Private tableSearchTable As SearchTableDataTable

        ''' <summary>
        ''' NewRowFromBuilder supplies the builder. The base constructor ties the row to its table,
        ''' so Me.Table is already valid when the cast runs.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableSearchTable = CType(Me.Table, SearchTableDataTable)
        End Sub

        ''' <summary>
        ''' This getter has no Try block, because the column allows no DBNull. A cast failure here
        ''' therefore surfaces as a plain InvalidCastException, not a StrongTypingException.
        ''' </summary>
        Public Property ActivityID() As Integer
            Get
                Return CType(Me(Me.tableSearchTable.ActivityIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                ' Changing the key of a row that is in the table runs the unique check, so a value
                ' already used by another row throws ConstraintException.
                Me(Me.tableSearchTable.ActivityIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' CType of DBNull.Value to Integer throws InvalidCastException. It is caught and rethrown
        ''' as StrongTypingException, with the original kept as the inner exception.
        ''' </summary>
        Public Property NameKey() As Integer
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.NameKeyColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableSearchTable.NameKeyColumn) = Value
            End Set
        End Property

        Public Property ActivityDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ActivityDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.tableSearchTable.ActivityDateColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' In VB, converting DBNull to String also throws InvalidCastException, so an empty String
        ''' column raises StrongTypingException instead of returning Nothing or an empty string.
        ''' Test IsActivityCategoryNull first when an empty value is expected.
        ''' </summary>
        Public Property ActivityCategory() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ActivityCategoryColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.ActivityCategoryColumn) = Value
            End Set
        End Property

        Public Property Participation() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ParticipationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.ParticipationColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is Int16, so both the getter and the setter stay within -32768 to 32767. A
        ''' larger count cannot be passed as a Short.
        ''' </summary>
        Public Property Count() As Short
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CountColumn), Short)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Short)
                Me(Me.tableSearchTable.CountColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored as Double, so fractional values keep binary rounding. For example, adding 0.1 and
        ''' 0.2 gives 0.30000000000000004, not exactly 0.3.
        ''' </summary>
        Public Property Hours() As Double
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.HoursColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableSearchTable.HoursColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Also a Double column, with the same rounding behavior as Hours. Totals built from many
        ''' amounts may need rounding before display or comparison.
        ''' </summary>
        Public Property Amount() As Double
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.AmountColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableSearchTable.AmountColumn) = Value
            End Set
        End Property

        Public Property ActivityInformation() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ActivityInformationColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.ActivityInformationColumn) = Value
            End Set
        End Property

        Public Property AccountNumber() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.AccountNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.AccountNumberColumn) = Value
            End Set
        End Property

        Public Property ActivityBatch() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ActivityBatchColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.ActivityBatchColumn) = Value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CommentsColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.CommentsColumn) = Value
            End Set
        End Property

        Public Property LookupFlag() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.LookupFlagColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.LookupFlagColumn) = Value
            End Set
        End Property

        Public Property Honorific() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.HonorificColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.HonorificColumn) = Value
            End Set
        End Property

        Public Property FirstName() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.FirstNameColumn) = Value
            End Set
        End Property

        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.LastNameColumn) = Value
            End Set
        End Property

        Public Property Title() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.TitleColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.TitleColumn) = Value
            End Set
        End Property

        Public Property Company() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CompanyColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.CompanyColumn) = Value
            End Set
        End Property

        Public Property StreetAddress() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.StreetAddressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.StreetAddressColumn) = Value
            End Set
        End Property

        Public Property City() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CityColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.CityColumn) = Value
            End Set
        End Property

        Public Property State() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.StateColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.StateColumn) = Value
            End Set
        End Property

        Public Property Zip() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ZipColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.ZipColumn) = Value
            End Set
        End Property

        Public Property Country() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CountryColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.CountryColumn) = Value
            End Set
        End Property

        Public Property MainPhone() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.MainPhoneColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.MainPhoneColumn) = Value
            End Set
        End Property

        Public Property AltPhone() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.AltPhoneColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.AltPhoneColumn) = Value
            End Set
        End Property

        Public Property MainEmail() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.MainEmailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.MainEmailColumn) = Value
            End Set
        End Property

        Public Property AltEmail() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.AltEmailColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.AltEmailColumn) = Value
            End Set
        End Property

        Public Property MembershipStatus() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.MembershipStatusColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.MembershipStatusColumn) = Value
            End Set
        End Property

        Public Property MembershipCategory() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.MembershipCategoryColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.MembershipCategoryColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The date getters work the same way as the other nullable columns: an empty date throws
        ''' StrongTypingException rather than returning a default Date.
        ''' </summary>
        Public Property JoinDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.JoinDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.tableSearchTable.JoinDateColumn) = Value
            End Set
        End Property

        Public Property MembershipDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.MembershipDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.tableSearchTable.MembershipDateColumn) = Value
            End Set
        End Property

        Public Property ExpirationDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ExpirationDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.tableSearchTable.ExpirationDateColumn) = Value
            End Set
        End Property

        Public Property CategoryDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CategoryDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.CategoryDescriptionColumn) = Value
            End Set
        End Property

        Public Property CategoryTypeDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.CategoryTypeDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.CategoryTypeDescriptionColumn) = Value
            End Set
        End Property

        Public Property AccountDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.AccountDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.AccountDescriptionColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Read and written as Integer. DBNull in this column behaves exactly like DBNull in
        ''' NameKey.
        ''' </summary>
        Public Property MaximumCapacity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.MaximumCapacityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableSearchTable.MaximumCapacityColumn) = Value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.StartDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.tableSearchTable.StartDateColumn) = Value
            End Set
        End Property

        Public Property ParticipationDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableSearchTable.ParticipationDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableSearchTable.ParticipationDescriptionColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Tests the cached column for DBNull. Use it as a guard before reading NameKey, whose
        ''' getter would otherwise throw StrongTypingException.
        ''' </summary>
        Public Function IsNameKeyNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.NameKeyColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value. Writing it through the indexer is the only way to empty
        ''' the Integer column, because the typed setter accepts only Integer values.
        ''' </summary>
        Public Sub SetNameKeyNull()
            Me(Me.tableSearchTable.NameKeyColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The same guard pattern as IsNameKeyNull, for ActivityDate.
        ''' </summary>
        Public Function IsActivityDateNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ActivityDateColumn)
        End Function

        ''' <summary>
        ''' Clears ActivityDate. Once cleared, the ActivityDate getter throws until a date is
        ''' written again.
        ''' </summary>
        Public Sub SetActivityDateNull()
            Me(Me.tableSearchTable.ActivityDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String columns need this guard too, because their getters throw on DBNull rather than
        ''' returning Nothing.
        ''' </summary>
        Public Function IsActivityCategoryNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ActivityCategoryColumn)
        End Function

        Public Sub SetActivityCategoryNull()
            Me(Me.tableSearchTable.ActivityCategoryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsParticipationNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ParticipationColumn)
        End Function

        Public Sub SetParticipationNull()
            Me(Me.tableSearchTable.ParticipationColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Guards the Count getter. A row added through AddSearchTableRow always has a Short value
        ''' here, unless SetCountNull is called afterward.
        ''' </summary>
        Public Function IsCountNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CountColumn)
        End Function

        Public Sub SetCountNull()
            Me(Me.tableSearchTable.CountColumn) = System.Convert.DBNull
        End Sub

        Public Function IsHoursNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.HoursColumn)
        End Function

        Public Sub SetHoursNull()
            Me(Me.tableSearchTable.HoursColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAmountNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.AmountColumn)
        End Function

        Public Sub SetAmountNull()
            Me(Me.tableSearchTable.AmountColumn) = System.Convert.DBNull
        End Sub

        Public Function IsActivityInformationNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ActivityInformationColumn)
        End Function

        Public Sub SetActivityInformationNull()
            Me(Me.tableSearchTable.ActivityInformationColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAccountNumberNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.AccountNumberColumn)
        End Function

        Public Sub SetAccountNumberNull()
            Me(Me.tableSearchTable.AccountNumberColumn) = System.Convert.DBNull
        End Sub

        Public Function IsActivityBatchNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ActivityBatchColumn)
        End Function

        Public Sub SetActivityBatchNull()
            Me(Me.tableSearchTable.ActivityBatchColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCommentsNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CommentsColumn)
        End Function

        Public Sub SetCommentsNull()
            Me(Me.tableSearchTable.CommentsColumn) = System.Convert.DBNull
        End Sub

        Public Function IsLookupFlagNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.LookupFlagColumn)
        End Function

        Public Sub SetLookupFlagNull()
            Me(Me.tableSearchTable.LookupFlagColumn) = System.Convert.DBNull
        End Sub

        Public Function IsHonorificNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.HonorificColumn)
        End Function

        Public Sub SetHonorificNull()
            Me(Me.tableSearchTable.HonorificColumn) = System.Convert.DBNull
        End Sub

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull()
            Me(Me.tableSearchTable.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.tableSearchTable.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsTitleNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.TitleColumn)
        End Function

        Public Sub SetTitleNull()
            Me(Me.tableSearchTable.TitleColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCompanyNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CompanyColumn)
        End Function

        Public Sub SetCompanyNull()
            Me(Me.tableSearchTable.CompanyColumn) = System.Convert.DBNull
        End Sub

        Public Function IsStreetAddressNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.StreetAddressColumn)
        End Function

        Public Sub SetStreetAddressNull()
            Me(Me.tableSearchTable.StreetAddressColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCityNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CityColumn)
        End Function

        Public Sub SetCityNull()
            Me(Me.tableSearchTable.CityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.StateColumn)
        End Function

        Public Sub SetStateNull()
            Me(Me.tableSearchTable.StateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsZipNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ZipColumn)
        End Function

        Public Sub SetZipNull()
            Me(Me.tableSearchTable.ZipColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CountryColumn)
        End Function

        Public Sub SetCountryNull()
            Me(Me.tableSearchTable.CountryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMainPhoneNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.MainPhoneColumn)
        End Function

        Public Sub SetMainPhoneNull()
            Me(Me.tableSearchTable.MainPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAltPhoneNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.AltPhoneColumn)
        End Function

        Public Sub SetAltPhoneNull()
            Me(Me.tableSearchTable.AltPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMainEmailNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.MainEmailColumn)
        End Function

        Public Sub SetMainEmailNull()
            Me(Me.tableSearchTable.MainEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAltEmailNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.AltEmailColumn)
        End Function

        Public Sub SetAltEmailNull()
            Me(Me.tableSearchTable.AltEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMembershipStatusNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.MembershipStatusColumn)
        End Function

        Public Sub SetMembershipStatusNull()
            Me(Me.tableSearchTable.MembershipStatusColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMembershipCategoryNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.MembershipCategoryColumn)
        End Function

        Public Sub SetMembershipCategoryNull()
            Me(Me.tableSearchTable.MembershipCategoryColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' The pattern repeats for each remaining nullable column: IsXxxNull tests that column for
        ''' DBNull, and SetXxxNull writes DBNull to it. Every column except ActivityID has such a
        ''' pair.
        ''' </summary>
        Public Function IsJoinDateNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.JoinDateColumn)
        End Function

        Public Sub SetJoinDateNull()
            Me(Me.tableSearchTable.JoinDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMembershipDateNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.MembershipDateColumn)
        End Function

        Public Sub SetMembershipDateNull()
            Me(Me.tableSearchTable.MembershipDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsExpirationDateNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ExpirationDateColumn)
        End Function

        Public Sub SetExpirationDateNull()
            Me(Me.tableSearchTable.ExpirationDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCategoryDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CategoryDescriptionColumn)
        End Function

        Public Sub SetCategoryDescriptionNull()
            Me(Me.tableSearchTable.CategoryDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCategoryTypeDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.CategoryTypeDescriptionColumn)
        End Function

        Public Sub SetCategoryTypeDescriptionNull()
            Me(Me.tableSearchTable.CategoryTypeDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAccountDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.AccountDescriptionColumn)
        End Function

        Public Sub SetAccountDescriptionNull()
            Me(Me.tableSearchTable.AccountDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMaximumCapacityNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.MaximumCapacityColumn)
        End Function

        Public Sub SetMaximumCapacityNull()
            Me(Me.tableSearchTable.MaximumCapacityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsStartDateNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.StartDateColumn)
        End Function

        Public Sub SetStartDateNull()
            Me(Me.tableSearchTable.StartDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsParticipationDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSearchTable.ParticipationDescriptionColumn)
        End Function

        Public Sub SetParticipationDescriptionNull()
            Me(Me.tableSearchTable.ParticipationDescriptionColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction to handlers of the four table events. Both
    ''' values are fixed at construction.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SearchTableRowChangeEvent
        Inherits EventArgs

        Private eventRow As SearchTableRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' The table builds a new instance for each raised event, so handlers never share an
        ''' instance between events.
        ''' </summary>
        Public Sub New(ByVal row As SearchTableRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the affected row. During SearchTableRowDeleted the row is already in the Deleted
        ''' state, so its current values cannot be read.
        ''' </summary>
        Public ReadOnly Property Row() As SearchTableRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Tells handlers what happened to the row, for example Add, Change, Delete or Commit.
        ''' Handlers branch on this value, since all four events share one signature.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

End Class
