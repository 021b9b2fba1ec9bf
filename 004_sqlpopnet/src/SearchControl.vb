''' <summary>
''' Holds the settings gathered for one search control: its name and tag, the SQL phrase and clause
''' text, tokens, property names, true/false flags and, for list-type controls, arrays of selection
''' flags, numeric values and texts. Every member is a plain property over a private field, so the
''' class keeps no rules between fields, and the code that fills it decides what they mean. Most
''' settings come in two sets, a plain one and a copy ending in 2, stored side by side with no link
''' between them. Only the indexed item properties add behaviour, growing their arrays on demand.
''' </summary>
Friend Class SearchControl
    ''' <summary>
    ''' Backing fields for Name, TagType and TagParameter; none is checked or trimmed when set.
    ''' </summary>
    Private myName, myTagType, myTagParameter As String
    Private myReferencedControl As String
    ''' <summary>
    ''' The phrase and clause pairs are only stored and returned here; this class never builds SQL
    ''' from them.
    ''' </summary>
    Private mySQLPhrase, mySQLClause As String
    Private mySQLPhrase2, mySQLClause2 As String
    Private myTrueFalse As Boolean
    Private myTrueFalse2 As Boolean
    ''' <summary>
    ''' Kept apart from myTrueFalse: setting the Boolean does not change this string, or the
    ''' reverse.
    ''' </summary>
    Private myTrueFalseString As String ' True or False
    Private myTrueFalseString2 As String ' True or False
    Private myTruePropertyName As String ' For CheckBoxes, the property which, if True, allows the control to be validated.
    Private myControlType As String 'CheckBox, ListBox, TextBox, DateTimePicker,Numeric
    Private myToken As String
    Private myToken2 As String
    Private myPropertyName As String
    Private myPropertyName2 As String
    Private mySelectedPropertyName As String
    Private mySelectedPropertyName2 As String
    Private myAllOrAny As String
    Private myAllOrAny2 As String
    Private myTableField As String
    ''' <summary>
    ''' Set only through TextArraySize; TextItem growing myTextArray does not update it, so the two
    ''' can disagree.
    ''' </summary>
    Private myTextArraySize As Long

    ' for listboxes
    Private mySelectedArray() As Boolean
    ''' <summary>
    ''' Each of the three item arrays stays Nothing until its first item or whole array is set, and
    ''' each is sized on its own, so their lengths can differ.
    ''' </summary>
    Private myValueArray() As Long
    Private myTextArray() As String
    Private myOperator As String
    ' for textboxes
    Private myValue As Long
    Private myText As String
    Private myValueDescription As String
    Private myFieldDescription As String
    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Private myNeedAlias As Boolean
    Private myColumnCount As Integer

    Public Property Name() As String
        Get
            ' Assigning to the property name sets the Get result, as every getter in this class
            ' does.
            Name = myName
        End Get
        Set(ByVal Value As String)
            myName = Value
        End Set
    End Property
    Public Property TagType() As String
        Get
            TagType = myTagType
        End Get
        Set(ByVal Value As String)
            myTagType = Value
        End Set
    End Property
    Public Property TagParameter() As String
        Get
            TagParameter = myTagParameter
        End Get
        Set(ByVal Value As String)
            myTagParameter = Value
        End Set
    End Property
    Public Property Token() As String
        Get
            Token = myToken
        End Get
        Set(ByVal Value As String)
            myToken = Value
        End Set
    End Property
    Public Property Token2() As String
        Get
            Token2 = myToken2
        End Get
        Set(ByVal Value As String)
            myToken2 = Value
        End Set
    End Property
    Public Property ReferencedControl() As String
        Get
            ReferencedControl = myReferencedControl
        End Get
        Set(ByVal Value As String)
            myReferencedControl = Value
        End Set
    End Property

    ' part of the selecting clause
    ' For TextBoxes, Period, the date to be selected against
    ' For ListBoxes, the source tables and fields
    Public Property SQLPhrase() As String
        Get
            ' The stored text comes back unchanged; no delimiters or quoting are added here.
            SQLPhrase = mySQLPhrase
        End Get
        Set(ByVal Value As String)
            mySQLPhrase = Value
        End Set
    End Property
    ' part of the selecting clause
    ' For TextBoxes, the start and end date
    ' For ListBoxes, the values selected against
    Public Property SQLClause() As String
        Get
            SQLClause = mySQLClause
        End Get
        Set(ByVal Value As String)
            mySQLClause = Value
        End Set
    End Property
    Public Property SQLPhrase2() As String
        Get
            SQLPhrase2 = mySQLPhrase2
        End Get
        Set(ByVal Value As String)
            mySQLPhrase2 = Value
        End Set
    End Property
    Public Property SQLClause2() As String
        Get
            SQLClause2 = mySQLClause2
        End Get
        Set(ByVal Value As String)
            mySQLClause2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Any string is accepted; nothing checks it against the control types named at its field.
    ''' </summary>
    Public Property ControlType() As String
        Get
            ControlType = myControlType
        End Get
        Set(ByVal Value As String)
            myControlType = Value
        End Set
    End Property
    Public Property Value() As Long
        Get
            Value = myValue
        End Get
        Set(ByVal Value As Long)
            ' Inside this setter, Value names the incoming parameter rather than the property, so
            ' the line stores the argument.
            myValue = Value
        End Set
    End Property
    Public Property Text() As String
        Get
            Text = myText
        End Get
        Set(ByVal Value As String)
            myText = Value
        End Set
    End Property
    ''' <summary>
    ''' Default property, so an instance can be indexed directly as ctl(i). Reading fails before any
    ''' item is set or past the highest index set.
    ''' </summary>
    Default Public Property SelectedItem(ByVal theIndex As Long) As Boolean
        Get
            SelectedItem = mySelectedArray(theIndex)
        End Get
        Set(ByVal Value As Boolean)
            ' ReDim Preserve grows the array to theIndex + 1 elements only when it is shorter, so
            ' setting a lower index after a higher one keeps the higher items.
            If mySelectedArray Is Nothing OrElse theIndex > UBound(mySelectedArray) Then ReDim Preserve mySelectedArray(theIndex)
            ' Setting index 3 on a fresh instance creates four elements, leaving indices 0 to 2 at
            ' False.
            mySelectedArray(theIndex) = Value
        End Set
    End Property
    Public Property ValueItem(ByVal theIndex As Long) As Long
        Get
            ' Gaps left by setting a higher index first read back as 0; reading with no array set
            ' throws, as in SelectedItem.
            ValueItem = myValueArray(theIndex)
        End Get
        Set(ByVal Value As Long)
            ' Same sizing rule as SelectedItem: the array only grows.
            If myValueArray Is Nothing OrElse theIndex > UBound(myValueArray) Then ReDim Preserve myValueArray(theIndex)
            myValueArray(theIndex) = Value
        End Set
    End Property

    Public Property TextItem(ByVal theIndex As Long) As String
        Get
            ' Gaps left by setting a higher index first read back as Nothing, not an empty string.
            TextItem = myTextArray(theIndex)
        End Get
        Set(ByVal Value As String)
            ' Same sizing rule as SelectedItem: the array only grows.
            If myTextArray Is Nothing OrElse theIndex > UBound(myTextArray) Then ReDim Preserve myTextArray(theIndex)
            myTextArray(theIndex) = Value
        End Set
    End Property
    Public Property SelectedArray() As Boolean()
        Get
            ' Returns the field itself, not a copy, so element changes made by the caller show
            ' through SelectedItem until a later resize replaces the array.
            SelectedArray = mySelectedArray
        End Get
        Set(ByVal Value As Boolean())
            ' Keeps the caller's array. A later SelectedItem set past its end replaces it with a
            ' resized array, after which the caller's copy no longer tracks this control.
            mySelectedArray = Value
        End Set
    End Property
    Public Property ValueArray() As Long()
        Get
            ValueArray = myValueArray
        End Get
        Set(ByVal Value As Long())
            ' Shares the caller's array as SelectedArray does; a ValueItem set past its end swaps
            ' in a new array.
            myValueArray = Value
        End Set
    End Property

    Public Property TextArray() As String()
        Get
            TextArray = myTextArray
        End Get
        Set(ByVal Value As String())
            ' Assigning Nothing puts the control back in the state where TextItem reads fail and
            ' the next TextItem set starts a fresh array.
            myTextArray = Value
        End Set
    End Property
    Public Property ValueDescription() As String
        Get
            ValueDescription = myValueDescription
        End Get
        Set(ByVal Value As String)
            myValueDescription = Value
        End Set
    End Property
    Public Property FieldDescription() As String
        Get
            FieldDescription = myFieldDescription
        End Get
        Set(ByVal Value As String)
            myFieldDescription = Value
        End Set
    End Property
    Public Property ColumnCount() As Integer
        Get
            ColumnCount = myColumnCount
        End Get
        Set(ByVal Value As Integer)
            myColumnCount = Value
        End Set
    End Property
    Public Property TrueFalse() As Boolean
        Get
            ' Independent of TrueFalseString; code that needs both must set both.
            TrueFalse = myTrueFalse
        End Get
        Set(ByVal Value As Boolean)
            myTrueFalse = Value
        End Set
    End Property
    Public Property TrueFalse2() As Boolean
        Get
            TrueFalse2 = myTrueFalse2
        End Get
        Set(ByVal Value As Boolean)
            myTrueFalse2 = Value
        End Set
    End Property
    Public Property TrueFalseString() As String
        Get
            TrueFalseString = myTrueFalseString
        End Get
        Set(ByVal Value As String)
            myTrueFalseString = Value
        End Set
    End Property
    Public Property TrueFalseString2() As String
        Get
            TrueFalseString2 = myTrueFalseString2
        End Get
        Set(ByVal Value As String)
            myTrueFalseString2 = Value
        End Set
    End Property

    Public Property TableField() As String
        Get
            TableField = myTableField
        End Get
        Set(ByVal Value As String)
            myTableField = Value
        End Set
    End Property
    Public Property [Operator]() As String
        Get
            ' Square brackets let Operator, a Visual Basic keyword, serve as the property name.
            [Operator] = myOperator
        End Get
        Set(ByVal Value As String)
            myOperator = Value
        End Set
    End Property
    Public Property NeedAlias() As Boolean
        Get
            NeedAlias = myNeedAlias
        End Get
        Set(ByVal Value As Boolean)
            myNeedAlias = Value
        End Set
    End Property
    'An object assigned to the property
    Public Property PropertyName() As String
        Get
            PropertyName = myPropertyName
        End Get
        Set(ByVal Value As String)
            myPropertyName = Value
        End Set
    End Property
    Public Property PropertyName2() As String
        Get
            PropertyName2 = myPropertyName2
        End Get
        Set(ByVal Value As String)
            myPropertyName2 = Value
        End Set
    End Property

    Public Property SelectedPropertyName() As String
        Get
            SelectedPropertyName = mySelectedPropertyName
        End Get
        Set(ByVal Value As String)
            mySelectedPropertyName = Value
        End Set
    End Property
    Public Property SelectedPropertyName2() As String
        Get
            SelectedPropertyName2 = mySelectedPropertyName2
        End Get
        Set(ByVal Value As String)
            mySelectedPropertyName2 = Value
        End Set
    End Property
    Public Property AllOrAny() As String
        Get
            AllOrAny = myAllOrAny
        End Get
        Set(ByVal Value As String)
            ' Stored as free text; this class does not limit it to particular values.
            myAllOrAny = Value
        End Set
    End Property
    Public Property AllOrAny2() As String
        Get
            AllOrAny2 = myAllOrAny2
        End Get
        Set(ByVal Value As String)
            myAllOrAny2 = Value
        End Set
    End Property
    ''' <summary>
    ''' A True value in this property permits the control to be scanned.
    ''' </summary>
    ''' <value>PropertyName file.
    ''' </value>
    Public Property TruePropertyName() As String
        Get
            TruePropertyName = myTruePropertyName
        End Get
        Set(ByVal Value As String)
            myTruePropertyName = Value
        End Set
    End Property

    Public Property TextArraySize() As Long
        Get
            ' Only stores the number; it neither sizes nor checks myTextArray.
            TextArraySize = myTextArraySize
        End Get
        Set(ByVal Value As Long)
            myTextArraySize = Value
        End Set
    End Property

End Class
