Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper around the ActivityParticipationSummary.rpt report definition.
''' </summary>
Public Class ActivityParticipationSummary
    Inherits ReportClass

    ''' <summary>
    ''' The setter ignores its value; this name is always returned.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "ActivityParticipationSummary.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property

End Class
