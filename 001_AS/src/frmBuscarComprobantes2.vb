''' <summary>
''' Modal picker over search results: the caller binds dg, shows the form, then reads CANCELADO and
''' REGISTRO once it closes.
''' </summary>
Public Class frmBuscarComprobantes2

    ''' <summary>
    ''' Starts True so that closing the form any other way reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public REGISTRO As Integer

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        ' Without a selected row the form stays open and CANCELADO is left unchanged.
        If dg.CurrentRow Is Nothing Then
            Exit Sub
        End If
        CANCELADO = False
        REGISTRO = CInt(dg.CurrentRow.Cells("dgcRegistro").Value)
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Close()
    End Sub

    Private Sub frmBuscarComprobantes2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F12 Then
            Call cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
