' Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine): the report
' document, its typed-report base class, formula fields, sections and subreports. No report
' definition is read and nothing is rendered: a report keeps what the code hands it (its data
' source, formula-field texts and subreports) for the viewer to show.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private _ResourceName As String = ""
        Private ReadOnly _DataDefinition As New DataDefinition
        Private ReadOnly _ReportDefinition As New ReportDefinition
        Friend DataSource As DataSet
        Friend ReadOnly Subreports As New List(Of ReportDocument)

        ''' <summary>Name of the report definition; typed reports override it.</summary>
        Public Overridable Property ResourceName() As String
            Get
                Return _ResourceName
            End Get
            Set(ByVal value As String)
                _ResourceName = value
            End Set
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return _DataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return _ReportDefinition
            End Get
        End Property

        ''' <summary>The report's rows come from this DataSet's tables.</summary>
        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub

        ''' <summary>The subreport of that name, made on first use and kept with this report.</summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            For Each subreport As ReportDocument In Subreports
                If String.Equals(subreport.ResourceName, subreportName, StringComparison.OrdinalIgnoreCase) Then Return subreport
            Next
            Dim newSubreport As New ReportDocument
            newSubreport.ResourceName = subreportName
            Subreports.Add(newSubreport)
            Return newSubreport
        End Function

    End Class

    ''' <summary>Base of the typed report classes; each names its definition in ResourceName.</summary>
    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class DataDefinition

        Private ReadOnly _FormulaFields As New FormulaFieldDefinitions

        Public ReadOnly Property FormulaFields() As FormulaFieldDefinitions
            Get
                Return _FormulaFields
            End Get
        End Property

    End Class

    ''' <summary>Formula fields by name, made on first use, in the order the code names them.</summary>
    Public Class FormulaFieldDefinitions

        Friend ReadOnly Fields As New List(Of FormulaFieldDefinition)

        Default Public ReadOnly Property Item(ByVal fieldName As String) As FormulaFieldDefinition
            Get
                For Each field As FormulaFieldDefinition In Fields
                    If String.Equals(field.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return field
                Next
                Dim newField As New FormulaFieldDefinition(fieldName)
                Fields.Add(newField)
                Return newField
            End Get
        End Property

    End Class

    Public Class FormulaFieldDefinition

        Friend ReadOnly Name As String

        Friend Sub New(ByVal fieldName As String)
            Name = fieldName
        End Sub

        ''' <summary>The formula, e.g. formula = "text".</summary>
        Public Property Text() As String = ""

    End Class

    Public Class ReportDefinition

        Private ReadOnly _Sections As New Collection(Of Section)

        ''' <summary>No definition is read, so a report has no sections.</summary>
        Public ReadOnly Property Sections() As Collection(Of Section)
            Get
                Return _Sections
            End Get
        End Property

    End Class

    Public Class Section
    End Class

End Namespace
