Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' The bitmap is looked up as an embedded resource named "sqlpopnet.bmp" next to the sqlpop type;
''' renaming either breaks the toolbox icon.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(sqlpop), "sqlpopnet.bmp")> _
Public Class sqlpop
    Inherits System.ComponentModel.Component

    Private components As System.ComponentModel.IContainer
    Private MyLicenseKey As String
    Private FormType As String
    ''' <summary>
    ''' Set only by ScanControls. Until a scan runs it is Nothing, so GenerateSQL takes the runtime
    ''' "R" branch.
    ''' </summary>
    Private Platform As String

    ''' <summary>
    ''' Enumeration value to hold the table delimiter type
    ''' </summary>
    ''' <remarks>
    ''' Three types of delimiters are permitted:
    ''' (1) SpBlank: no delimiter, just blank - default;
    ''' (2) SpSquareBrackets: square brackets;
    ''' (3) SpDoubleQuotes: double-quotes
    ''' </remarks>
    Public Enum TableDelimiters
        ''' <summary>
        ''' Numeric values are passed straight to mySqlPop.TableDelimiter, so existing values must
        ''' not be renumbered.
        ''' </summary>
        spBlank = 0
        spSquareBrackets = 1
        spDoubleQuotes = 2
    End Enum

    ''' <summary>
    ''' New instance of sqlpopbase from where sqlpop draws all the sqlpop
    ''' functionality needed in .NET
    ''' </summary>
    ''' <remarks></remarks>
    Private mySqlPop As New sqlpopbase

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        ' Adding to the container means disposing the container also disposes this component.
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows.Forms Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows.Forms Component Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#Region " Class-level Properties and Methods "
    ''' <summary>
    ''' The license key string issued for the product and stored in
    ''' this property.
    ''' </summary>
    ''' <remarks>The license key, stored
    ''' as a property value, permits development (design-mode) and distribution
    ''' of runtime objects.
    ''' Licensing terms apply.</remarks>
    ''' 
    Public Property LicenseKey() As String
        Get
            LicenseKey = MyLicenseKey
        End Get
        Set(ByVal Value As String)
            Dim _theErrorMessage As String
            Dim theReturnValue As Long

            ' Stored before testing, so the property reads back the value even when the test
            ' fails.
            MyLicenseKey = Value

            ' DesignMode is True only when the component is sited in a designer, so at run time
            ' the key is tested in GenerateSQL instead.
            If DesignMode Then
                ' The product code "19" must match the one passed in GenerateSQL.
                theReturnValue = TestLicense(MyLicenseKey, "D", "19", _theErrorMessage)
                ' Failures are recorded on mySqlPop rather than thrown, so setting the key in the
                ' designer never raises an error.
                If theReturnValue > 0 Then
                    mySqlPop.ErrNumber = theReturnValue
                    mySqlPop.ErrDescription = _theErrorMessage
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read only string containing generated errors and warnings from sqlpop library methods.
    ''' </summary>
    ''' <remarks>If a warning or error exists, the error number and
    ''' error description is included.</remarks>
    Public ReadOnly Property Log() As String
        Get
            Log = mySqlPop.Log
        End Get
    End Property

    ''' <summary>
    ''' Read-only complete SQL statement 
    ''' </summary>
    ''' <remarks>The SQL statement is available in its individual clauses
    ''' as well as the entire statement format.</remarks>
    <Description("The complete generated SQL statement.")> _
    Public ReadOnly Property SQL() As String
        Get
            SQL = mySqlPop.SQL
        End Get
    End Property

    ''' <summary>
    ''' Read-only value for the SELECT clause of the SQL statement
    ''' </summary>
    ''' <remarks>The SQL statement is available in its individual clauses
    ''' as well as the entire statement format.</remarks>
    Public ReadOnly Property SQLSelect() As String
        Get
            SQLSelect = mySqlPop.SQLSelect
        End Get
    End Property

    ''' <summary>
    ''' Read-only value for the FROM clause of the SQL statement
    ''' </summary>
    ''' <remarks>The SQL statement is available in its individual clauses
    ''' as well as the entire statement format.</remarks>
    Public ReadOnly Property SQLFrom() As String
        Get
            SQLFrom = mySqlPop.SQLFrom
        End Get
    End Property

    ''' <summary>
    ''' Read-only value for the WHERE clause of the SQL statement
    ''' </summary>
    ''' <remarks>The SQL statement is available in its individual clauses
    ''' as well as the entire statement format.</remarks>
    Public ReadOnly Property SQLWhere() As String
        Get
            SQLWhere = mySqlPop.SQLWhere
        End Get
    End Property

    ''' <summary>
    ''' Read-only value for the ORDER BY clause of the SQL statement
    ''' </summary>
    ''' <remarks>The SQL statement is available in its individual clauses
    ''' as well as the entire statement format.</remarks>
    Public ReadOnly Property SQLOrderBy() As String
        Get
            SQLOrderBy = mySqlPop.SQLOrderBy
        End Get
    End Property

    ''' <summary>
    ''' Read-only value for the GROUP BY clause of the SQL statement
    ''' </summary>
    ''' <remarks>The SQL statement is available in its individual clauses
    ''' as well as the entire statement format.</remarks>
    Public ReadOnly Property SQLGroupBy() As String
        Get
            SQLGroupBy = mySqlPop.SQLGroupBy
        End Get
    End Property

    ''' <summary>
    ''' Permits/disallows potential SQL injection values.
    ''' </summary>
    ''' <value>True to check for common SQL words</value>
    ''' <value>False to permit all common SQL words - default</value>
    ''' <remarks>True indicates the need to scan all incoming
    ''' text box values for possible SQL injection values and if children
    ''' or these values are to be permitted in a string value.  Pre-defined
    ''' common SQL words will be scanned for and an error generated
    ''' if a match is discovered.</remarks>
    Public Property InjectionCheck() As Boolean
        Get
            InjectionCheck = mySqlPop.InjectionCheck
        End Get
        Set(ByVal Value As Boolean)
            mySqlPop.InjectionCheck = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only value containing the error description caused by sqlpop library methods
    ''' </summary>
    ''' <remarks>Think enumeration value.</remarks>
    <Description("Describes the sqlpop method validation error.")> _
    Public ReadOnly Property ErrDescription() As String
        Get
            ErrDescription = mySqlPop.ErrDescription
        End Get
    End Property

    ''' <summary>
    ''' Read only value containing the number of the error caused by sqlpop library methods
    ''' </summary>
    ''' <remarks>Think enumeration value.</remarks>
    <Description("Validation error number resulting from any sqlpop method call.")> _
    Public ReadOnly Property ErrNumber() As Long
        Get
            ErrNumber = mySqlPop.ErrNumber
        End Get
    End Property

    ''' <summary>
    ''' Table name appears with no delimiter, square brackets or
    ''' double quotes so as to satisfy different database server requirements.
    ''' </summary>
    ''' <value>TableDelimiters value</value>
    ''' <remarks>The table delimiter may be used to denote a particular DBMS
    ''' when tables are incorporated into the SQL statement.</remarks>
    Public Property TableDelimiter() As TableDelimiters
        Get
            TableDelimiter = mySqlPop.TableDelimiter
        End Get
        Set(ByVal Value As TableDelimiters)
            mySqlPop.TableDelimiter = Value
        End Set
    End Property
    ''' <summary>
    ''' Alias limit passed to the underlying sqlpop object.
    ''' </summary>
    Public Property AliasLimit() As Long
        Get
            AliasLimit = mySqlPop.AliasLimit
        End Get
        Set(ByVal Value As Long)
            mySqlPop.AliasLimit = Value
        End Set
    End Property

    ''' <summary>
    ''' Table and field reference value split by a period, which can be any
    ''' valid ASCII character.
    ''' </summary>
    ''' <value>A valid ASCII character</value>
    ''' <remarks>
    ''' The generated SQL statement splits the table from the field by the
    ''' character.  Although commonly a period, it may also be other characters supported
    ''' in the SQL statements servers being supported by the sqlpopVB class.</remarks>
    Public Property PropertyDelimiter() As String
        Get
            PropertyDelimiter = mySqlPop.PropertyDelimiter
        End Get
        Set(ByVal Value As String)
            mySqlPop.PropertyDelimiter = Value
        End Set
    End Property

    ''' <summary>
    ''' Permits the control to be referenced as a sqlpop control if enabled.
    ''' </summary>
    ''' <remarks>Forms, especially long forms used for data capture, may include
    ''' controls used within sqlpop dialogs and also used for other functions in a
    ''' dialog form.   The TagPrefix control permits one to set the prefix at the
    ''' form level (as a property set / get at run-time) to a particular value such as SP return
    ''' prefix so as to differentiate from a MR tag that might pertain to another portion of the
    ''' form.</remarks>
    Public Property TagPrefix() As String
        Get
            TagPrefix = mySqlPop.TagPrefix
        End Get
        Set(ByVal Value As String)
            mySqlPop.TagPrefix = Value
        End Set
    End Property

    ''' <summary>
    ''' Purges old parameters from the previous scan and resets the sqlpop object to its
    ''' default condition.
    ''' </summary>
    ''' <returns>True if the object was cleared.</returns>
    ''' <remarks></remarks>
    <Description("Clears and resets the sqlpop parameters and properties to default values.")> _
    Public Function Clear() As Boolean
        Clear = mySqlPop.Clear()
    End Function


    ''' <summary>
    ''' Set up a join between the main table and a second and subsequent tables reflecting
    ''' inner, left outer, right outer and outer joins.
    ''' </summary>
    ''' <param name="JoinType">Inner, Left, Right or Outer</param>
    ''' <param name="JoinOn">Field in the second table which matches the main table</param>
    ''' <param name="UnaliasedTable2Name">Name of second table which needs aliasing.</param>
    ''' <returns>1 + the number of the second (join) table</returns>
    ''' <remarks></remarks>
    <Description("Scans the form controls to incorporate sqlpop parameters.")> _
    Public Function DeclareJoin(ByVal JoinType As String, ByVal JoinOn As String, Optional ByVal UnaliasedTable2Name As String = "") As Long
        ' Pass-through; an omitted table name arrives at mySqlPop as "".
        DeclareJoin = mySqlPop.DeclareJoin(JoinType, JoinOn, UnaliasedTable2Name)
    End Function
    ''' <summary>
    ''' Generates all the SQL clauses and statement based on the sqlpop assigned
    ''' properties for a given form.
    ''' </summary>
    ''' <returns>
    ''' The read-only SQL property which stores the SQL statement.
    ''' </returns>
    ''' <remarks>Messages and errors may be seen by inspecting
    ''' the Log() property.</remarks>
    <Description("Generates SQL clauses and complete statement.  Read the related properties to obtain the generated SQL.")> _
    Public Function GenerateSQL() As Long
        Dim myTestResults As Long
        Dim myErrorMessage As String
        Dim myTimeout As Date
        ' Exact, case-sensitive match on the value ScanControls stores. Web forms are tested in
        ' mode "D", everything else in mode "R".
        If Me.Platform = "ASP.NET" Then
            myTestResults = TestLicense(MyLicenseKey, "D", "19", myErrorMessage)
        Else
            myTestResults = TestLicense(MyLicenseKey, "R", "19", myErrorMessage)
        End If
        If myTestResults > 0 Then
            ' On a failed licence test, waits three seconds while still pumping window messages,
            ' then records the error. SQL generation still runs afterwards.
            myTimeout = DateAdd("s", 3, Now)
            Do While myTimeout > Now
                Application.DoEvents()
            Loop
            mySqlPop.ErrNumber = myTestResults
            mySqlPop.ErrDescription = myErrorMessage
        End If
        GenerateSQL = mySqlPop.GenerateSQL()
    End Function

    ''' <summary>
    ''' Accepts a form or user control (Form or Control) and enumerates over the controls.
    ''' </summary>
    ''' <param name="theForm">Accepts either a form or a control</param>
    ''' <returns>0 if no error or warning, else describes the error or warning condition.</returns>
    ''' <remarks>
    ''' Text string introduced to form as its properties are scanned and this text is
    ''' incorporate herein as the form is scanned and a series of control properties are extracted 
    ''' and processed into sqlpop-ready form.</remarks>
    <Description("Scans the form controls to incorporate sqlpop parameters.")> _
    Public Function ScanControls(ByVal theForm As Object) As Long
        ' The full type name of the scanned object, used only to detect the platform.
        Me.FormType = theForm.GetType.ToString

        ' Pages compiled by ASP.NET live in the "ASP." namespace, and web controls are under
        ' System.Web. ScanControls must run before GenerateSQL for the licence mode to match the
        ' platform.
        If Me.FormType.StartsWith("ASP.") Or Me.FormType.IndexOf("System.Web") > -1 Then
            Me.Platform = "ASP.NET"
        Else
            Me.Platform = ".NET"
        End If

        ' The platform is recorded before scanning, even if the scan itself reports an error.
        ScanControls = mySqlPop.ScanControls(theForm)
    End Function

    ''' <summary>
    ''' Individual control adder which holds the values of the control in string variables.
    ''' </summary>
    ''' <param name="ControlName">Control name</param>
    ''' <param name="TagParameter">Tag parameters</param>
    ''' <param name="ControlTrue">Is True if control's value is permitted</param>
    ''' <param name="PropertyValue">The property value selected by TrueFalse parameter</param>
    ''' <param name="PropertyValues">Listbox properties list</param>
    ''' <returns>0 if no error or warning, else describes the error or warning condition in Err type.</returns>
    ''' <remarks>
    ''' Accepts a string to which the Tag parameters in table.field format are extracted and analyzed.
    ''' Must be followed by a Generate method to put the pieces together.
    ''' Text string introduced to form as its properties are scanned and this text is
    ''' incorporate herein as the form is scanned and a series of control properties are extracted 
    ''' and processed into sqlpop-ready form.</remarks>
    <Description("Adds one control's sqlpop parameters via string variables.")> _
    Public Function AddControl(ByVal ControlName As String, ByVal TagParameter As String, _
    ByVal ControlTrue As Boolean, ByVal PropertyValue As String, ByVal PropertyValues() As String) As Long
        ' Pass-through. Values added here go to the same mySqlPop state that ScanControls fills.
        AddControl = mySqlPop.AddControl(ControlName, TagParameter, ControlTrue, PropertyValue, PropertyValues)
    End Function

    ''' <summary>
    ''' Wraps the protected DesignMode flag.
    ''' </summary>
    Private Function InDesignMode() As Boolean
        InDesignMode = DesignMode
    End Function
#End Region

End Class
