' Stand-in for the report library's shared types (CrystalDecisions.Shared): logon details and the
' two types that the generated report wrappers name.
Namespace CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property DatabaseName As String = ""
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class

    ''' <summary>Only named by the wrappers' toolbox attribute.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>Only passed to ICachedReport.GetCustomizedCacheKey.</summary>
    Public Class RequestContext
    End Class
End Namespace
