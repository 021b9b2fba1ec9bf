Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions

Public Class AccountSummary
    Inherits ReportClass

#Region " Access help "

    ' to reference any sections use:
    'ReportDocument.ReportDefinition.Sections(<integer offset>)
    ' to reference any objects use:
    'ReportDocument.ReportDefinition.Sections(<integer offset>).ReportObjects(<integer offset>) 

    ' <integer offset> is the position of the section/object in the IDE

#End Region


    ''' <summary>
    ''' ReportClass uses this name to find the embedded layout, so it must stay equal to the
    ''' compiled .rpt resource. Writes are discarded to keep the name constant.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "AccountSummary.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property

#Region " Sections "

    ''' <summary>
    ''' Suffixes are not indexes: Section6 maps to Sections(2), Section7 to Sections(4), and
    ''' Section5 to Sections(6). Look up the index before editing a section. The attributes hide
    ''' these properties from the designer's grid and serialization.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Component placed from the toolbox; the Crystal caching layer reads its settings and calls it for
''' report instances.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedAccountSummary
    Inherits Component
    Implements ICachedReport

#Region " Constructors & Destructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

    ''' <summary>
    ''' Cacheable in every case; setting the property does nothing.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' False keeps each cached copy from sharing database logon information; the setter is a no-op.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Expiry always comes from CachedReportConstants.DEFAULT_TIMEOUT; an assigned TimeSpan is
    ''' dropped.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each call returns a new AccountSummary carrying this component's Site, so callers never
    ''' receive a shared instance from here.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim _RepDoc As ReportDocument
        ' create the report instance
        _RepDoc = New AccountSummary
        _RepDoc.Site = Site
        Return _RepDoc
    End Function

    ''' <summary>
    ''' A Nothing key tells the framework to generate its default key. A custom string would let
    ''' different requests keep separate cached reports.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' The following is the default implementation which uses the built-in key generator
        ' Do not return anything, or return Nothing to let system uses default key generator
        Dim key As String = Nothing
        Return key
    End Function

End Class
