''' <summary>
''' Shows the report the caller puts in crv.ReportSource.
''' </summary>
Public Class frmReportesViewer
End Class
