' Brings the database schema up to the version this build expects. It opens one SQL Server
' connection and compares the stored version with the source-code version. After the user
' confirms, it runs each pending upgrade step in ascending order on that same connection.
Imports ObreNex

Public Class VERSION

    Public Shared Sub ACTUALIZA_BASE_DATOS()

        Using cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(240000))
            cnn.Open()

            If oVERSION.SELECT_VERSION < oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE Then
                ' Answering No ends the whole application through End, before any upgrade step
                ' touches the database.
                If MessageBox.Show("Ha instalado una versión más reciente y es necesario actualizar la base de datos." & vbNewLine & vbNewLine & "Antes de continuar debe cerrar todas las intancias en ejecución del Sistema en esta PC o en la red." & vbNewLine & vbNewLine & "Continua?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then End

                If oVERSION.SELECT_VERSION < 1000 Then
                    oVERSION1000.ACTUALIZAR(cnn)
                End If

                If oVERSION.SELECT_VERSION < 1001 Then
                    oVERSION1001.ACTUALIZAR(cnn)
                End If

            End If

        End Using

    End Sub

End Class
