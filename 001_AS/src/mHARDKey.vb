' Gates startup on the HARDKey. One routine forces the user through the configuration dialog, and
' the other retries the driver connection until it succeeds, ending the program if the user
' cancels.
Imports Melrilia_Driver_HARDKey_AS

Module mHARDKey

    Public Sub ConfiguracionHARDKEY()
        With frmConfiguracionHARDKey
            .ShowDialog()

            ' Read before Dispose, because the disposed default instance cannot be queried
            ' afterwards.
            Dim cancelado As Boolean = .cancelado
            .Dispose()

            If cancelado Then
                MessageBox.Show("No ha configurado la llave. En estas condiciones únicamente podrá ingresar con la CUIT demo. Sugerimos leer el manual.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If

        End With
    End Sub

    Function VerificarPresenciaOkHARDKey() As Boolean
        Dim resultado As Boolean

        ' Verifico la conexión de la PC a la llave
        If DriverHardKeyAC.VERIFICAR_PRESENCIA_HARDKEY Then
            ' Each failed connection shows frmErrorHARDKey. Reintentar loops again, and a cancel
            ' ends the whole application.
            Do
                If DriverHardKeyAC.ConectarHARDKeyOK(oConfiguracionLocal.HARDKEY_CONEXION, oConfiguracionLocal.HARDKEY_IP) Then Exit Do

                With frmErrorHARDKey
                    .ShowDialog()
                    If .cancelado Then End
                    .Dispose()
                End With
            Loop
            resultado = True
        Else
            resultado = True
        End If

        Return resultado
    End Function

End Module
