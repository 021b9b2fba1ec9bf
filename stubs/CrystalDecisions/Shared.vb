' Stand-in for the Crystal Reports shared types (CrystalDecisions.Shared) that the typed reports
' name: ExportOptions (only named in their toolbox-bitmap attribute) and the RequestContext that
' ICachedReport.GetCustomizedCacheKey takes.
Namespace CrystalDecisions.[Shared]

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace
