Public Class frmBase_datos
    ''' <summary>
    ''' Stays True unless the chosen dialog (buscar or crear) completes; the caller reads it after
    ''' the form is hidden.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        With frmBase_datos_buscar
            .ShowDialog()
            cancelado = .cancelado
            .Dispose()
        End With
        ' Ends this dialog without disposing it, so Main can still read cancelado.
        If Not cancelado Then DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCrear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCrear.Click
        With frmBase_datos_crear
            .ShowDialog()
            cancelado = .cancelado
            .Dispose()
        End With
        If Not cancelado Then DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()
    End Sub
End Class
