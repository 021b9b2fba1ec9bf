Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper around the MembershipSummary.rpt report definition.
''' </summary>
Public Class MembershipSummary
    Inherits ReportClass

    ''' <summary>
    ''' The setter ignores its value; this name is always returned.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "MembershipSummary.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property

End Class
