''' <summary>
''' Upgrades the database to version 1001 in one transaction on the caller's connection. It adds two
''' address columns to PARAMETROS and fills every existing row with fixed text. It then records the
''' version and a history entry before committing.
''' </summary>
Public Class oVERSION1001

    Private Shared trs As SqlClient.SqlTransaction

    Private Shared numero_version As Integer = 1001
    Private Shared fecha_version As New Date(2024, 10, 29)
    Private Shared comentarios As String = ""

    Public Shared Sub ACTUALIZAR(cnn As SqlClient.SqlConnection)

        trs = cnn.BeginTransaction

        PARAMETROS(trs)

        ObreNex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
        ObreNex.oVERSION.INSERT_HISTORIAL_VERSION(trs, numero_version, Application.ProductVersion, fecha_version, comentarios)

        trs.Commit()

    End Sub

    Private Shared Sub PARAMETROS(trs As System.Data.SqlClient.SqlTransaction)

        ' The column is added in its own command before the UPDATE that fills it. The UPDATE has
        ' no WHERE clause, so every PARAMETROS row gets the same value.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD DIRECCION_MUNICIPIO1 NVARCHAR(160)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("UPDATE PARAMETROS SET DIRECCION_MUNICIPIO1 = 'Av Central 100 , Villa Ejemplo'", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD DIRECCION_MUNICIPIO2 NVARCHAR(160)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("UPDATE PARAMETROS SET DIRECCION_MUNICIPIO2 = 'PROVINCIA DE EJEMPLO'", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

End Class
