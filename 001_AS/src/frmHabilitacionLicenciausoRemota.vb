''' <summary>
''' Asks the licence web service for the expiry date of the subscriber number typed in txtNumero,
''' and accepts the licence only when that date is today or later. A failed call or a past date
''' shows an error and leaves cancelado True, so the caller, reading cancelado once ShowDialog
''' returns, sees the same result as a cancel.
''' </summary>
Public Class frmHabilitacionLicenciausoRemota

    ''' <summary>
    ''' Stays True unless the licence server answers with an expiry date that has not passed.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConectar.Click
        Dim fecha_vencimiento As Date

        Try
            Using ws As New WSLicencias.AbonadosRC
                fecha_vencimiento = ws.SELECT_TABLA_ABONADOS_FECHA_VENCE_LICENCIA_USO(txtNumero.Text)
            End Using
        Catch ex As Exception
            ' Exit Sub keeps the dialog open with cancelado still True, so the user can correct
            ' the number and try again, or cancel.
            MostrarExepcion("No se pudo consultar el servidor de licencias.", "Habilitación remota de la licencia de uso.", ex, "Verifique la conexión a Internet o comuníquese con el soporte técnico de Melrilia.")
            Exit Sub
        End Try

        ' As in Main, the licence still works on its expiry day.
        If fecha_vencimiento < Date.Today Then
            MostrarError("La licencia de uso venció el " & Format(fecha_vencimiento, "dd/MM/yyyy") & " y no ha sido renovada.", "Habilitación remota de la licencia de uso.", "Comuníquese con el soporte técnico de Melrilia.")
            Exit Sub
        End If

        MessageBox.Show("La licencia de uso vence el " & Format(fecha_vencimiento, "dd/MM/yyyy") & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        cancelado = False
        Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Close()
    End Sub
End Class
