' Stand-in for the Crystal Reports runtime's report objects (CrystalDecisions.CrystalReports.Engine).
' Nothing is rendered: a report keeps what the program gives it (connection, logon, parameter
' values) so that the viewer can show it and a test can read it back.
Imports System.ComponentModel
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        ''' <summary>
        ''' The report's data sources; it has one, whose connection and logon stay as set.
        ''' </summary>
        Public ReadOnly DataSourceConnections As New List(Of ConnectionInfo) From {New ConnectionInfo}
        ''' <summary>
        ''' Parameter values as given to SetParameterValue, by name.
        ''' </summary>
        Public ReadOnly ParameterValues As New Dictionary(Of String, Object)
        Public ReadOnly ReportDefinition As New ReportDefinition
        Public ReadOnly DataDefinition As New DataDefinition

        ''' <summary>
        ''' There is no database to verify against: does nothing.
        ''' </summary>
        Public Sub VerifyDatabase()
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            ParameterValues(name) = value
        End Sub

    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

    End Class

    ''' <summary>
    ''' The report's layout is not rebuilt, so it has no sections.
    ''' </summary>
    Public Class ReportDefinition
        Public ReadOnly Sections As New List(Of Section)
    End Class

    Public Class Section
    End Class

    ''' <summary>
    ''' The report's layout is not rebuilt, so it has no parameter fields; values are kept by name
    ''' in ReportDocument.ParameterValues.
    ''' </summary>
    Public Class DataDefinition
        Public ReadOnly ParameterFields As New List(Of IParameterField)
    End Class

End Namespace
