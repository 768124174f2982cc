''' <summary>
''' Typed wrapper over the embedded report crResumen_ayudas.rpt, the aid given to one person
''' between two dates. Its parameters are set by name (NUMERO, FECHA_DESDE, FECHA_HASTA,
''' NOMBRE_MUNICIPIO).
''' </summary>
Public Class crResumen_ayudas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "crResumen_ayudas.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "AS.crResumen_ayudas.rpt"
        End Get
        Set
            ' Do nothing
        End Set
    End Property

End Class
