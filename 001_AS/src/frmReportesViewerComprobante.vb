''' <summary>
''' Shows the two reports of a voucher, the request (crv1) and the receipt (crv2), one per tab.
''' </summary>
Public Class frmReportesViewerComprobante
End Class
