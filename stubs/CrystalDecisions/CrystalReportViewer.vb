' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms). It renders
' nothing: it shows, in a read-only text box filling it, the report's name and the parameter
' values the program gave the report.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Control

        Private ReadOnly txtReporte As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}
        Private _reportSource As Object

        Public Sub New()
            Controls.Add(txtReporte)
        End Sub

        ''' <summary>
        ''' A ReportDocument.
        ''' </summary>
        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                Dim rpt As ReportDocument = value
                Dim texto As String = rpt.GetType().Name
                For Each parametro In rpt.ParameterValues
                    texto &= vbCrLf & parametro.Key & " = " & Convert.ToString(parametro.Value)
                Next
                txtReporte.Text = texto
            End Set
        End Property

    End Class

End Namespace
