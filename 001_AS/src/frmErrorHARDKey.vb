''' <summary>
''' Dialog shown when the HARDKey cannot be reached. It gives hints that match the configured
''' connection mode and reports through cancelado whether the caller should retry. Load picks the
''' hint from oConfiguracionLocal.HARDKEY_CONEXION, and each button sets cancelado before closing.
''' </summary>
Public Class frmErrorHARDKey

    ''' <summary>
    ''' Starts True, so closing the window any way other than Reintentar counts as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmErrorLlaveNoEsta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A connection value other than these three matches no case and leaves the hint box as
        ' designed.
        Select Case oConfiguracionLocal.HARDKEY_CONEXION
            Case "LOCAL"
                txtSugerencias.Text = "Verifique que la llave esté conectada y parpadeando."
            Case "LAN"
                txtSugerencias.Text = "Verifique que el Servidor de llave HARDKey esté encendido, la llave esté conectada y parpadeando."
            Case "IP"
                txtSugerencias.Text = "Verifique que el Servidor de llave HARDKey esté encendido, la llave esté conectada y parpadeando." + vbNewLine + _
                "La configuración de GT indica que la llave está en la dirección IP: " + oConfiguracionLocal.HARDKEY_IP + _
                ". Con esta configuración el Servidor de Llave debe estar en dicha IP y además el servicio ""HARDKey - Servidor de Red"" debe haberse iniciado."
        End Select
    End Sub

    Private Sub cmdReintentar_Click(sender As Object, e As EventArgs) Handles cmdReintentar.Click
        Me.cancelado = False
        ' Closing ends ShowDialog, and the caller reads cancelado before disposing the form.
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Close()
    End Sub

    Private Sub cmdConfigurar_Click(sender As Object, e As EventArgs) Handles cmdConfigurar.Click
        ' Uses the default form instance, and disposing it lets the next access build a fresh
        ' form.
        With frmConfiguracionHARDKey
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
