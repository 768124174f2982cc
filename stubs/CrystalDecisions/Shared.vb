' Stand-in for the Crystal Reports runtime's shared types (CrystalDecisions.Shared) and its report
' cache interface (CrystalDecisions.ReportSource): only the types the program names.

Namespace CrystalDecisions.Shared

    ''' <summary>
    ''' A data source's connection and logon, as the program set them.
    ''' </summary>
    Public Class ConnectionInfo
        Public ServerName As String
        Public DatabaseName As String
        Public IntegratedSecurity As Boolean
        Public UserID As String
        Public Password As String

        Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal integratedSecurity As Boolean)
            ServerName = server
            DatabaseName = database
            Me.IntegratedSecurity = integratedSecurity
        End Sub

        Public Sub SetLogon(ByVal user As String, ByVal password As String)
            UserID = user
            Me.Password = password
        End Sub
    End Class

    Public Interface IParameterField
    End Interface

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As New TimeSpan(6, 0, 0)
    End Class

End Namespace
