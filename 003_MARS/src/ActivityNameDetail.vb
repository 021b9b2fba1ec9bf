Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper around the ActivityNameDetail.rpt report definition.
''' </summary>
Public Class ActivityNameDetail
    Inherits ReportClass

    ''' <summary>
    ''' The setter ignores its value; this name is always returned.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "ActivityNameDetail.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property

End Class
