''' <summary>
''' Shows the person search form modally and returns its chosen number, or zero when the user
''' cancelled, then disposes the form.
''' </summary>
Class oBuscarPersona
    Public Shared NUMERO As Integer

    Public Shared Function Buscar() As Integer
        Dim pantalla As frmBuscarPersona = My.Forms.frmBuscarPersona
        pantalla.ShowDialog()
        If pantalla.CANCELADO = False Then
            Buscar = pantalla.NUMERO
        Else
            Buscar = 0
        End If
        pantalla.Dispose()
        pantalla = Nothing
    End Function

End Class
