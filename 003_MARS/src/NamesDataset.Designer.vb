Imports System.Runtime.Serialization
Imports System.Xml


<Serializable(),  _
 System.ComponentModel.ToolboxItem(True),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThrough()>  _
 Public Class NamesDataset
    Inherits DataSet

    Private tableName As NameDataTable

    Public Sub New()
        MyBase.New

        InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler =  New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Protected Sub New(info As SerializationInfo, context As StreamingContext)
        MyBase.new

        Dim strSchema as string = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        If (Not (strSchema) Is Nothing) Then
            Dim ds As DataSet = new DataSet()
            ds.ReadXmlSchema(new XmlTextReader(new System.IO.StringReader(strSchema)))
            If (Not(ds.Tables("Name")) Is Nothing) Then
                Me.Tables.Add(New NameDataTable(ds.Tables("Name")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.InitClass
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler =  New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(false), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Name As NameDataTable
        Get
            Return Me.tableName
        End Get
    End Property

    Public Overrides Function Clone As DataSet
        Dim cln As NamesDataset = CType(MyBase.Clone,NamesDataset)
        cln.InitVars
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables As Boolean
        Return false
    End Function

    Protected Overrides Function ShouldSerializeRelations As Boolean
        Return false
    End Function

    Protected Overrides Sub ReadXmlSerializable(reader As XmlReader)
        Me.Reset
        Dim ds As DataSet = new DataSet()
        ds.ReadXml(reader)
        If (Not(ds.Tables("Name")) Is Nothing) Then
            Me.Tables.Add(New NameDataTable(ds.Tables("Name")))
        End If
        Me.DataSetName = ds.DataSetName
        Me.prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
        Me.InitVars
    End Sub

    Protected Overrides Function GetSchemaSerializable As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = new System.IO.MemoryStream()
        Me.WriteXmlSchema(new XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(new XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.tableName = CType(Me.Tables("Name"),NameDataTable)
        If (Not (Me.tableName) Is Nothing) Then
            Me.tableName.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "NamesDataset"
        Me.prefix = ""
        Me.Namespace = "http://tempuri.org/NamesDataset.xsd"
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = false
        Me.EnforceConstraints = true
        Me.tableName = New NameDataTable()
        Me.Tables.Add(Me.tableName)
    End Sub

    Private Function ShouldSerializeName As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Delegate Sub NameRowChangeEventHandler(sender As Object, e As NameRowChangeEvent)

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class NameDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnNameID As DataColumn

        Private columnNameStatus As DataColumn

        Private columnHonorific As DataColumn

        Private columnFirstName As DataColumn

        Private columnLastName As DataColumn

        Private columnCompany As DataColumn

        Private columnStreetAddress As DataColumn

        Private columnCity As DataColumn

        Private columnState As DataColumn

        Private columnZIP As DataColumn

        Private columnCountry As DataColumn

        Private columnMainPhone As DataColumn

        Private columnAltPhone As DataColumn

        Private columnMainEmail As DataColumn

        Private columnAltEmail As DataColumn

        Private columnFormalGreeting As DataColumn

        Private columnInformalGreeting As DataColumn

        Private columnMasterNameID As DataColumn

        Private columnMasterRelationship As DataColumn

        Private columnMembershipStatus As DataColumn

        Private columnMembershipCategory As DataColumn

        Private columnJoinDate As DataColumn

        Private columnMembershipDate As DataColumn

        Private columnExpirationDate As DataColumn

        Private columnTextField1 As DataColumn

        Private columnTextField2 As DataColumn

        Private columnDateField1 As DataColumn

        Private columnDateField2 As DataColumn

        Private columnNameBatch As DataColumn

        Private columnDateCreated As DataColumn

        Private columnDateModified As DataColumn

        Private columnTitle As DataColumn

        Friend Sub New()
            MyBase.New("Name")
            Me.InitClass
        End Sub

        Friend Sub New(table As DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property NameIDColumn As DataColumn
            Get
                Return Me.columnNameID
            End Get
        End Property

        Friend ReadOnly Property NameStatusColumn As DataColumn
            Get
                Return Me.columnNameStatus
            End Get
        End Property

        Friend ReadOnly Property HonorificColumn As DataColumn
            Get
                Return Me.columnHonorific
            End Get
        End Property

        Friend ReadOnly Property FirstNameColumn As DataColumn
            Get
                Return Me.columnFirstName
            End Get
        End Property

        Friend ReadOnly Property LastNameColumn As DataColumn
            Get
                Return Me.columnLastName
            End Get
        End Property

        Friend ReadOnly Property CompanyColumn As DataColumn
            Get
                Return Me.columnCompany
            End Get
        End Property

        Friend ReadOnly Property StreetAddressColumn As DataColumn
            Get
                Return Me.columnStreetAddress
            End Get
        End Property

        Friend ReadOnly Property CityColumn As DataColumn
            Get
                Return Me.columnCity
            End Get
        End Property

        Friend ReadOnly Property StateColumn As DataColumn
            Get
                Return Me.columnState
            End Get
        End Property

        Friend ReadOnly Property ZIPColumn As DataColumn
            Get
                Return Me.columnZIP
            End Get
        End Property

        Friend ReadOnly Property CountryColumn As DataColumn
            Get
                Return Me.columnCountry
            End Get
        End Property

        Friend ReadOnly Property MainPhoneColumn As DataColumn
            Get
                Return Me.columnMainPhone
            End Get
        End Property

        Friend ReadOnly Property AltPhoneColumn As DataColumn
            Get
                Return Me.columnAltPhone
            End Get
        End Property

        Friend ReadOnly Property MainEmailColumn As DataColumn
            Get
                Return Me.columnMainEmail
            End Get
        End Property

        Friend ReadOnly Property AltEmailColumn As DataColumn
            Get
                Return Me.columnAltEmail
            End Get
        End Property

        Friend ReadOnly Property FormalGreetingColumn As DataColumn
            Get
                Return Me.columnFormalGreeting
            End Get
        End Property

        Friend ReadOnly Property InformalGreetingColumn As DataColumn
            Get
                Return Me.columnInformalGreeting
            End Get
        End Property

        Friend ReadOnly Property MasterNameIDColumn As DataColumn
            Get
                Return Me.columnMasterNameID
            End Get
        End Property

        Friend ReadOnly Property MasterRelationshipColumn As DataColumn
            Get
                Return Me.columnMasterRelationship
            End Get
        End Property

        Friend ReadOnly Property MembershipStatusColumn As DataColumn
            Get
                Return Me.columnMembershipStatus
            End Get
        End Property

        Friend ReadOnly Property MembershipCategoryColumn As DataColumn
            Get
                Return Me.columnMembershipCategory
            End Get
        End Property

        Friend ReadOnly Property JoinDateColumn As DataColumn
            Get
                Return Me.columnJoinDate
            End Get
        End Property

        Friend ReadOnly Property MembershipDateColumn As DataColumn
            Get
                Return Me.columnMembershipDate
            End Get
        End Property

        Friend ReadOnly Property ExpirationDateColumn As DataColumn
            Get
                Return Me.columnExpirationDate
            End Get
        End Property

        Friend ReadOnly Property TextField1Column As DataColumn
            Get
                Return Me.columnTextField1
            End Get
        End Property

        Friend ReadOnly Property TextField2Column As DataColumn
            Get
                Return Me.columnTextField2
            End Get
        End Property

        Friend ReadOnly Property DateField1Column As DataColumn
            Get
                Return Me.columnDateField1
            End Get
        End Property

        Friend ReadOnly Property DateField2Column As DataColumn
            Get
                Return Me.columnDateField2
            End Get
        End Property

        Friend ReadOnly Property NameBatchColumn As DataColumn
            Get
                Return Me.columnNameBatch
            End Get
        End Property

        Friend ReadOnly Property DateCreatedColumn As DataColumn
            Get
                Return Me.columnDateCreated
            End Get
        End Property

        Friend ReadOnly Property DateModifiedColumn As DataColumn
            Get
                Return Me.columnDateModified
            End Get
        End Property

        Friend ReadOnly Property TitleColumn As DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As NameRow
            Get
                Return CType(Me.Rows(index),NameRow)
            End Get
        End Property

        Public Event NameRowChanged As NameRowChangeEventHandler

        Public Event NameRowChanging As NameRowChangeEventHandler

        Public Event NameRowDeleted As NameRowChangeEventHandler

        Public Event NameRowDeleting As NameRowChangeEventHandler

        Public Overloads Sub AddNameRow(row As NameRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddNameRow(NameStatus As String, Honorific As String, FirstName As String, LastName As String, Company As String, StreetAddress As String, City As String, State As String, ZIP As String, Country As String, MainPhone As String, AltPhone As String, MainEmail As String, AltEmail As String, FormalGreeting As String, InformalGreeting As String, MasterNameID As Integer, MasterRelationship As String, MembershipStatus As String, MembershipCategory As String, JoinDate As DateTime, MembershipDate As DateTime, ExpirationDate As DateTime, TextField1 As String, TextField2 As String, DateField1 As DateTime, DateField2 As DateTime, NameBatch As String, DateCreated As DateTime, DateModified As DateTime, Title As String) As NameRow
            Dim rowNameRow As NameRow = CType(Me.NewRow,NameRow)
            rowNameRow.ItemArray = New Object() {Nothing, NameStatus, Honorific, FirstName, LastName, Company, StreetAddress, City, State, ZIP, Country, MainPhone, AltPhone, MainEmail, AltEmail, FormalGreeting, InformalGreeting, MasterNameID, MasterRelationship, MembershipStatus, MembershipCategory, JoinDate, MembershipDate, ExpirationDate, TextField1, TextField2, DateField1, DateField2, NameBatch, DateCreated, DateModified, Title}
            Me.Rows.Add(rowNameRow)
            Return rowNameRow
        End Function

        Public Function FindByNameID(NameID As Integer) As NameRow
            Return CType(Me.Rows.Find(New Object() {NameID}),NameRow)
        End Function

        Public Function GetEnumerator As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone As DataTable
            Dim cln As NameDataTable = CType(MyBase.Clone,NameDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance As DataTable
            Return New NameDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnNameID = Me.Columns("NameID")
            Me.columnNameStatus = Me.Columns("NameStatus")
            Me.columnHonorific = Me.Columns("Honorific")
            Me.columnFirstName = Me.Columns("FirstName")
            Me.columnLastName = Me.Columns("LastName")
            Me.columnCompany = Me.Columns("Company")
            Me.columnStreetAddress = Me.Columns("StreetAddress")
            Me.columnCity = Me.Columns("City")
            Me.columnState = Me.Columns("State")
            Me.columnZIP = Me.Columns("ZIP")
            Me.columnCountry = Me.Columns("Country")
            Me.columnMainPhone = Me.Columns("MainPhone")
            Me.columnAltPhone = Me.Columns("AltPhone")
            Me.columnMainEmail = Me.Columns("MainEmail")
            Me.columnAltEmail = Me.Columns("AltEmail")
            Me.columnFormalGreeting = Me.Columns("FormalGreeting")
            Me.columnInformalGreeting = Me.Columns("InformalGreeting")
            Me.columnMasterNameID = Me.Columns("MasterNameID")
            Me.columnMasterRelationship = Me.Columns("MasterRelationship")
            Me.columnMembershipStatus = Me.Columns("MembershipStatus")
            Me.columnMembershipCategory = Me.Columns("MembershipCategory")
            Me.columnJoinDate = Me.Columns("JoinDate")
            Me.columnMembershipDate = Me.Columns("MembershipDate")
            Me.columnExpirationDate = Me.Columns("ExpirationDate")
            Me.columnTextField1 = Me.Columns("TextField1")
            Me.columnTextField2 = Me.Columns("TextField2")
            Me.columnDateField1 = Me.Columns("DateField1")
            Me.columnDateField2 = Me.Columns("DateField2")
            Me.columnNameBatch = Me.Columns("NameBatch")
            Me.columnDateCreated = Me.Columns("DateCreated")
            Me.columnDateModified = Me.Columns("DateModified")
            Me.columnTitle = Me.Columns("Title")
        End Sub

        Private Sub InitClass()
            Me.columnNameID = New DataColumn("NameID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnNameID)
            Me.columnNameStatus = New DataColumn("NameStatus", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnNameStatus)
            Me.columnHonorific = New DataColumn("Honorific", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnHonorific)
            Me.columnFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFirstName)
            Me.columnLastName = New DataColumn("LastName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastName)
            Me.columnCompany = New DataColumn("Company", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCompany)
            Me.columnStreetAddress = New DataColumn("StreetAddress", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnStreetAddress)
            Me.columnCity = New DataColumn("City", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCity)
            Me.columnState = New DataColumn("State", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnState)
            Me.columnZIP = New DataColumn("ZIP", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnZIP)
            Me.columnCountry = New DataColumn("Country", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCountry)
            Me.columnMainPhone = New DataColumn("MainPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMainPhone)
            Me.columnAltPhone = New DataColumn("AltPhone", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAltPhone)
            Me.columnMainEmail = New DataColumn("MainEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMainEmail)
            Me.columnAltEmail = New DataColumn("AltEmail", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAltEmail)
            Me.columnFormalGreeting = New DataColumn("FormalGreeting", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFormalGreeting)
            Me.columnInformalGreeting = New DataColumn("InformalGreeting", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnInformalGreeting)
            Me.columnMasterNameID = New DataColumn("MasterNameID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMasterNameID)
            Me.columnMasterRelationship = New DataColumn("MasterRelationship", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMasterRelationship)
            Me.columnMembershipStatus = New DataColumn("MembershipStatus", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMembershipStatus)
            Me.columnMembershipCategory = New DataColumn("MembershipCategory", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMembershipCategory)
            Me.columnJoinDate = New DataColumn("JoinDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnJoinDate)
            Me.columnMembershipDate = New DataColumn("MembershipDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMembershipDate)
            Me.columnExpirationDate = New DataColumn("ExpirationDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnExpirationDate)
            Me.columnTextField1 = New DataColumn("TextField1", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTextField1)
            Me.columnTextField2 = New DataColumn("TextField2", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTextField2)
            Me.columnDateField1 = New DataColumn("DateField1", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDateField1)
            Me.columnDateField2 = New DataColumn("DateField2", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDateField2)
            Me.columnNameBatch = New DataColumn("NameBatch", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnNameBatch)
            Me.columnDateCreated = New DataColumn("DateCreated", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDateCreated)
            Me.columnDateModified = New DataColumn("DateModified", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDateModified)
            Me.columnTitle = New DataColumn("Title", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTitle)
            Me.Constraints.Add(New UniqueConstraint("NamesDatasetKey1", New DataColumn() {Me.columnNameID}, true))
            Me.columnNameID.AutoIncrement = true
            Me.columnNameID.AllowDBNull = false
            Me.columnNameID.Unique = true
        End Sub

        Public Function NewNameRow As NameRow
            Return CType(Me.NewRow,NameRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New NameRow(builder)
        End Function

        Protected Overrides Function GetRowType As System.Type
            Return GetType(NameRow)
        End Function

        Protected Overrides Sub OnRowChanged(e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.NameRowChangedEvent) Is Nothing) Then
                RaiseEvent NameRowChanged(Me,  New NameRowChangeEvent(CType(e.Row,NameRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.NameRowChangingEvent) Is Nothing) Then
                RaiseEvent NameRowChanging(Me,  New NameRowChangeEvent(CType(e.Row,NameRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.NameRowDeletedEvent) Is Nothing) Then
                RaiseEvent NameRowDeleted(Me,  New NameRowChangeEvent(CType(e.Row,NameRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.NameRowDeletingEvent) Is Nothing) Then
                RaiseEvent NameRowDeleting(Me,  New NameRowChangeEvent(CType(e.Row,NameRow), e.Action))
            End If
        End Sub

        Public Sub RemoveNameRow(row As NameRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class NameRow
        Inherits DataRow

        Private tableName As NameDataTable

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableName = CType(Me.Table,NameDataTable)
        End Sub

        Public Property NameID As Integer
            Get
                Return CType(Me(Me.tableName.NameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableName.NameIDColumn) = value
            End Set
        End Property

        Public Property NameStatus As String
            Get
                Try
                    Return CType(Me(Me.tableName.NameStatusColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.NameStatusColumn) = value
            End Set
        End Property

        Public Property Honorific As String
            Get
                Try
                    Return CType(Me(Me.tableName.HonorificColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.HonorificColumn) = value
            End Set
        End Property

        Public Property FirstName As String
            Get
                Try
                    Return CType(Me(Me.tableName.FirstNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.FirstNameColumn) = value
            End Set
        End Property

        Public Property LastName As String
            Get
                Try
                    Return CType(Me(Me.tableName.LastNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.LastNameColumn) = value
            End Set
        End Property

        Public Property Company As String
            Get
                Try
                    Return CType(Me(Me.tableName.CompanyColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.CompanyColumn) = value
            End Set
        End Property

        Public Property StreetAddress As String
            Get
                Try
                    Return CType(Me(Me.tableName.StreetAddressColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.StreetAddressColumn) = value
            End Set
        End Property

        Public Property City As String
            Get
                Try
                    Return CType(Me(Me.tableName.CityColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.CityColumn) = value
            End Set
        End Property

        Public Property State As String
            Get
                Try
                    Return CType(Me(Me.tableName.StateColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.StateColumn) = value
            End Set
        End Property

        Public Property ZIP As String
            Get
                Try
                    Return CType(Me(Me.tableName.ZIPColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.ZIPColumn) = value
            End Set
        End Property

        Public Property Country As String
            Get
                Try
                    Return CType(Me(Me.tableName.CountryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.CountryColumn) = value
            End Set
        End Property

        Public Property MainPhone As String
            Get
                Try
                    Return CType(Me(Me.tableName.MainPhoneColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MainPhoneColumn) = value
            End Set
        End Property

        Public Property AltPhone As String
            Get
                Try
                    Return CType(Me(Me.tableName.AltPhoneColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.AltPhoneColumn) = value
            End Set
        End Property

        Public Property MainEmail As String
            Get
                Try
                    Return CType(Me(Me.tableName.MainEmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MainEmailColumn) = value
            End Set
        End Property

        Public Property AltEmail As String
            Get
                Try
                    Return CType(Me(Me.tableName.AltEmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.AltEmailColumn) = value
            End Set
        End Property

        Public Property FormalGreeting As String
            Get
                Try
                    Return CType(Me(Me.tableName.FormalGreetingColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.FormalGreetingColumn) = value
            End Set
        End Property

        Public Property InformalGreeting As String
            Get
                Try
                    Return CType(Me(Me.tableName.InformalGreetingColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.InformalGreetingColumn) = value
            End Set
        End Property

        Public Property MasterNameID As Integer
            Get
                Try
                    Return CType(Me(Me.tableName.MasterNameIDColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MasterNameIDColumn) = value
            End Set
        End Property

        Public Property MasterRelationship As String
            Get
                Try
                    Return CType(Me(Me.tableName.MasterRelationshipColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MasterRelationshipColumn) = value
            End Set
        End Property

        Public Property MembershipStatus As String
            Get
                Try
                    Return CType(Me(Me.tableName.MembershipStatusColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MembershipStatusColumn) = value
            End Set
        End Property

        Public Property MembershipCategory As String
            Get
                Try
                    Return CType(Me(Me.tableName.MembershipCategoryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MembershipCategoryColumn) = value
            End Set
        End Property

        Public Property JoinDate As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.JoinDateColumn),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.JoinDateColumn) = value
            End Set
        End Property

        Public Property MembershipDate As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.MembershipDateColumn),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.MembershipDateColumn) = value
            End Set
        End Property

        Public Property ExpirationDate As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.ExpirationDateColumn),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.ExpirationDateColumn) = value
            End Set
        End Property

        Public Property TextField1 As String
            Get
                Try
                    Return CType(Me(Me.tableName.TextField1Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.TextField1Column) = value
            End Set
        End Property

        Public Property TextField2 As String
            Get
                Try
                    Return CType(Me(Me.tableName.TextField2Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.TextField2Column) = value
            End Set
        End Property

        Public Property DateField1 As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.DateField1Column),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.DateField1Column) = value
            End Set
        End Property

        Public Property DateField2 As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.DateField2Column),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.DateField2Column) = value
            End Set
        End Property

        Public Property NameBatch As String
            Get
                Try
                    Return CType(Me(Me.tableName.NameBatchColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.NameBatchColumn) = value
            End Set
        End Property

        Public Property DateCreated As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.DateCreatedColumn),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.DateCreatedColumn) = value
            End Set
        End Property

        Public Property DateModified As DateTime
            Get
                Try
                    Return CType(Me(Me.tableName.DateModifiedColumn),DateTime)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.DateModifiedColumn) = value
            End Set
        End Property

        Public Property Title As String
            Get
                Try
                    Return CType(Me(Me.tableName.TitleColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableName.TitleColumn) = value
            End Set
        End Property

        Public Function IsNameStatusNull As Boolean
            Return Me.IsNull(Me.tableName.NameStatusColumn)
        End Function

        Public Sub SetNameStatusNull
            Me(Me.tableName.NameStatusColumn) = System.Convert.DBNull
        End Sub

        Public Function IsHonorificNull As Boolean
            Return Me.IsNull(Me.tableName.HonorificColumn)
        End Function

        Public Sub SetHonorificNull
            Me(Me.tableName.HonorificColumn) = System.Convert.DBNull
        End Sub

        Public Function IsFirstNameNull As Boolean
            Return Me.IsNull(Me.tableName.FirstNameColumn)
        End Function

        Public Sub SetFirstNameNull
            Me(Me.tableName.FirstNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsLastNameNull As Boolean
            Return Me.IsNull(Me.tableName.LastNameColumn)
        End Function

        Public Sub SetLastNameNull
            Me(Me.tableName.LastNameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCompanyNull As Boolean
            Return Me.IsNull(Me.tableName.CompanyColumn)
        End Function

        Public Sub SetCompanyNull
            Me(Me.tableName.CompanyColumn) = System.Convert.DBNull
        End Sub

        Public Function IsStreetAddressNull As Boolean
            Return Me.IsNull(Me.tableName.StreetAddressColumn)
        End Function

        Public Sub SetStreetAddressNull
            Me(Me.tableName.StreetAddressColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCityNull As Boolean
            Return Me.IsNull(Me.tableName.CityColumn)
        End Function

        Public Sub SetCityNull
            Me(Me.tableName.CityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsStateNull As Boolean
            Return Me.IsNull(Me.tableName.StateColumn)
        End Function

        Public Sub SetStateNull
            Me(Me.tableName.StateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsZIPNull As Boolean
            Return Me.IsNull(Me.tableName.ZIPColumn)
        End Function

        Public Sub SetZIPNull
            Me(Me.tableName.ZIPColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCountryNull As Boolean
            Return Me.IsNull(Me.tableName.CountryColumn)
        End Function

        Public Sub SetCountryNull
            Me(Me.tableName.CountryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMainPhoneNull As Boolean
            Return Me.IsNull(Me.tableName.MainPhoneColumn)
        End Function

        Public Sub SetMainPhoneNull
            Me(Me.tableName.MainPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAltPhoneNull As Boolean
            Return Me.IsNull(Me.tableName.AltPhoneColumn)
        End Function

        Public Sub SetAltPhoneNull
            Me(Me.tableName.AltPhoneColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMainEmailNull As Boolean
            Return Me.IsNull(Me.tableName.MainEmailColumn)
        End Function

        Public Sub SetMainEmailNull
            Me(Me.tableName.MainEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsAltEmailNull As Boolean
            Return Me.IsNull(Me.tableName.AltEmailColumn)
        End Function

        Public Sub SetAltEmailNull
            Me(Me.tableName.AltEmailColumn) = System.Convert.DBNull
        End Sub

        Public Function IsFormalGreetingNull As Boolean
            Return Me.IsNull(Me.tableName.FormalGreetingColumn)
        End Function

        Public Sub SetFormalGreetingNull
            Me(Me.tableName.FormalGreetingColumn) = System.Convert.DBNull
        End Sub

        Public Function IsInformalGreetingNull As Boolean
            Return Me.IsNull(Me.tableName.InformalGreetingColumn)
        End Function

        Public Sub SetInformalGreetingNull
            Me(Me.tableName.InformalGreetingColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMasterNameIDNull As Boolean
            Return Me.IsNull(Me.tableName.MasterNameIDColumn)
        End Function

        Public Sub SetMasterNameIDNull
            Me(Me.tableName.MasterNameIDColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMasterRelationshipNull As Boolean
            Return Me.IsNull(Me.tableName.MasterRelationshipColumn)
        End Function

        Public Sub SetMasterRelationshipNull
            Me(Me.tableName.MasterRelationshipColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMembershipStatusNull As Boolean
            Return Me.IsNull(Me.tableName.MembershipStatusColumn)
        End Function

        Public Sub SetMembershipStatusNull
            Me(Me.tableName.MembershipStatusColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMembershipCategoryNull As Boolean
            Return Me.IsNull(Me.tableName.MembershipCategoryColumn)
        End Function

        Public Sub SetMembershipCategoryNull
            Me(Me.tableName.MembershipCategoryColumn) = System.Convert.DBNull
        End Sub

        Public Function IsJoinDateNull As Boolean
            Return Me.IsNull(Me.tableName.JoinDateColumn)
        End Function

        Public Sub SetJoinDateNull
            Me(Me.tableName.JoinDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMembershipDateNull As Boolean
            Return Me.IsNull(Me.tableName.MembershipDateColumn)
        End Function

        Public Sub SetMembershipDateNull
            Me(Me.tableName.MembershipDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsExpirationDateNull As Boolean
            Return Me.IsNull(Me.tableName.ExpirationDateColumn)
        End Function

        Public Sub SetExpirationDateNull
            Me(Me.tableName.ExpirationDateColumn) = System.Convert.DBNull
        End Sub

        Public Function IsTextField1Null As Boolean
            Return Me.IsNull(Me.tableName.TextField1Column)
        End Function

        Public Sub SetTextField1Null
            Me(Me.tableName.TextField1Column) = System.Convert.DBNull
        End Sub

        Public Function IsTextField2Null As Boolean
            Return Me.IsNull(Me.tableName.TextField2Column)
        End Function

        Public Sub SetTextField2Null
            Me(Me.tableName.TextField2Column) = System.Convert.DBNull
        End Sub

        Public Function IsDateField1Null As Boolean
            Return Me.IsNull(Me.tableName.DateField1Column)
        End Function

        Public Sub SetDateField1Null
            Me(Me.tableName.DateField1Column) = System.Convert.DBNull
        End Sub

        Public Function IsDateField2Null As Boolean
            Return Me.IsNull(Me.tableName.DateField2Column)
        End Function

        Public Sub SetDateField2Null
            Me(Me.tableName.DateField2Column) = System.Convert.DBNull
        End Sub

        Public Function IsNameBatchNull As Boolean
            Return Me.IsNull(Me.tableName.NameBatchColumn)
        End Function

        Public Sub SetNameBatchNull
            Me(Me.tableName.NameBatchColumn) = System.Convert.DBNull
        End Sub

        Public Function IsDateCreatedNull As Boolean
            Return Me.IsNull(Me.tableName.DateCreatedColumn)
        End Function

        Public Sub SetDateCreatedNull
            Me(Me.tableName.DateCreatedColumn) = System.Convert.DBNull
        End Sub

        Public Function IsDateModifiedNull As Boolean
            Return Me.IsNull(Me.tableName.DateModifiedColumn)
        End Function

        Public Sub SetDateModifiedNull
            Me(Me.tableName.DateModifiedColumn) = System.Convert.DBNull
        End Sub

        Public Function IsTitleNull As Boolean
            Return Me.IsNull(Me.tableName.TitleColumn)
        End Function

        Public Sub SetTitleNull
            Me(Me.tableName.TitleColumn) = System.Convert.DBNull
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()>  _
    Public Class NameRowChangeEvent
        Inherits EventArgs

        Private eventRow As NameRow

        Private eventAction As DataRowAction

        Public Sub New(row As NameRow, action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row As NameRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
