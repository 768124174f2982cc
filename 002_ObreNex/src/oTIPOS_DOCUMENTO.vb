''' <summary>
''' Maintains the TIPOS_DOCUMENTO lookup table, whose keys mirror TiposDocumentoENUM. CREATE builds
''' the table inside the caller's transaction and then seeds it through INICIALIZA_TIPOS_DOCUMENTO.
''' That method empties the table and calls INSERT once per enum member, so a finished seeding
''' leaves exactly those nine rows. SELECT_TIPOS_DOCUMENTO_DESCRIPCION reads a description back on
''' its own connection, outside any transaction.
''' </summary>
Public Class oTIPOS_DOCUMENTO

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sSql As String = "CREATE TABLE TIPOS_DOCUMENTO (TIPO SMALLINT NOT NULL, " &
                                                            "DESCRIPCION NVARCHAR(40), " &
                                                            "CONSTRAINT PK_TIPOS_DOCUMENTO PRIMARY KEY (TIPO))"

        Using cmmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using

        ' Seeding shares the CREATE transaction, so a rollback removes both the table and its
        ' rows.
        INICIALIZA_TIPOS_DOCUMENTO(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal tipo As TiposDocumentoENUM,
                             ByVal descripcion As String)

        Dim sSql As String = "INSERT INTO TIPOS_DOCUMENTO " &
                                                "(TIPO, " &
                                                "DESCRIPCION) " &
                                        "VALUES (@TIPO, " &
                                                "@DESCRIPCION)"

        Using cmmd = New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmmd.Parameters.AddWithValue("@TIPO", tipo)
            cmmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_TIPOS_DOCUMENTO_DESCRIPCION(ByVal tipo As TiposDocumentoENUM) As String
        Dim descripcion As String
        ' This opens a separate connection instead of taking a transaction, so it is not part of
        ' any transaction a caller holds open.
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmmd = New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TIPOS_DOCUMENTO WHERE TIPO = @TIPO", cnn)
                cmmd.Parameters.AddWithValue("@TIPO", CInt(tipo))
                Dim dr = cmmd.ExecuteReader
                ' The type must exist in the table, because the result of Read is not checked.
                ' With no matching row, reading dr(0) raises an exception. A NULL DESCRIPCION
                ' comes back as an empty string through DBNull's ToString.
                dr.Read()
                descripcion = dr(0).ToString
                dr.Close()
            End Using
        End Using
        Return descripcion
    End Function
    Public Shared Sub INICIALIZA_TIPOS_DOCUMENTO(ByVal trs As SqlClient.SqlTransaction)
        ' Deleting first makes the method repeatable. On an already seeded table the rows are
        ' replaced instead of failing on PK_TIPOS_DOCUMENTO with duplicate keys.
        Using cmmd = New SqlClient.SqlCommand("DELETE FROM TIPOS_DOCUMENTO", trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using

        INSERT(trs, TiposDocumentoENUM.DNI, "DNI")
        INSERT(trs, TiposDocumentoENUM.LE, "LE")
        INSERT(trs, TiposDocumentoENUM.LC, "LC")
        INSERT(trs, TiposDocumentoENUM.CI_EXTRANJERA, "CI EXTRANJERA")
        INSERT(trs, TiposDocumentoENUM.CI_POLICIA_FEDERAL, "CI POLICIA FEDERAL")
        INSERT(trs, TiposDocumentoENUM.PASAPORTE, "PASAPORTE")
        INSERT(trs, TiposDocumentoENUM.CERTIFICADO_DE_MIGRACION, "CERTIFICADO DE MIGRACION")
        INSERT(trs, TiposDocumentoENUM.CDI, "CDI")
        ' NN (99) is stored as "SIN IDENTIFICAR". Every other row's description is its enum name
        ' with underscores turned into spaces.
        INSERT(trs, TiposDocumentoENUM.NN, "SIN IDENTIFICAR")
    End Sub

End Class
