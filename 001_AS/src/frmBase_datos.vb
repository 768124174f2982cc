Public Class frmBase_datos
    ''' <summary>
    ''' Stays True unless the chosen dialog (buscar or crear) completes; the caller reads it after
    ''' the form is closed.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        With frmBase_datos_buscar
            .ShowDialog()
            cancelado = .cancelado
            .Dispose()
        End With
        ' A modal form is not disposed on Close, so Main can still read cancelado.
        If Not cancelado Then Close()
    End Sub

    Private Sub cmdCrear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCrear.Click
        With frmBase_datos_crear
            .ShowDialog()
            cancelado = .cancelado
            .Dispose()
        End With
        If Not cancelado Then Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Close()
    End Sub
End Class
