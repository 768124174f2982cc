Imports System.Data.SqlClient
Imports ObreNex.mDATOS
Imports ObreNex.oCOMPROBANTES
Public Class oBuscarComprobantes
    ''' <summary>
    ''' Loops between the criteria dialog and the results dialog until a row is picked or the
    ''' criteria dialog is cancelled; returns the picked dgcRegistro value, or 0 on cancel.
    ''' </summary>
    Public Function Buscar() As Integer
        Dim registro As Integer
        Dim terminar As Boolean = False
        Do
            With frmBuscarComprobantes1
                .ShowDialog()
                If Not .CANCELADO Then
                    Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                        cnn.Open()
                        ' SQL is the base query and the criteria form's SQL_WHERE text is
                        ' concatenated straight after WHERE.
                        Using da As New SqlDataAdapter(SQL + " WHERE " + .SQL_WHERE, cnn)
                            Dim dt As New DataTable
                            da.Fill(dt)
                            With frmBuscarComprobantes2
                                Dim bs As New BindingSource
                                bs.DataSource = dt
                                bs.Sort = "NOMBRE"

                                .dg.AutoGenerateColumns = False
                                .dg.DataSource = bs

                                .ShowDialog()
                                ' If the results dialog is cancelled, terminar stays False and the
                                ' criteria dialog opens again.
                                If Not .CANCELADO Then
                                    registro = .REGISTRO
                                    terminar = True
                                End If
                                ' Disposing the default instance on each pass means the next
                                ' access creates a new form.
                                .Dispose()
                            End With
                        End Using
                    End Using
                Else
                    terminar = True
                    registro = 0
                End If
            End With
        Loop While Not terminar
        frmBuscarComprobantes1.Dispose()
        Return registro
    End Function
End Class
