''' <summary>
''' Maintains the TIPOS_SEXO lookup table keyed by TiposSexoENUM in the same way as the document
''' types. CREATE builds the table in the caller's transaction and seeds it through INICIALIZA.
''' SELECT_DESCRIPCION reads one description on its own connection.
''' </summary>
Public Class oTIPOS_SEXO


    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sSql = "CREATE TABLE TIPOS_SEXO (TIPO TINYINT NOT NULL, " &
                                            "DESCRIPCION NVARCHAR(20), " &
                                            "CONSTRAINT PK_TIPOS_SEXO PRIMARY KEY (TIPO))"

        Using cmmd = New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using

        ' Seeding runs in the same transaction as the table creation, so both commit or roll back
        ' together.
        INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction,
                             ByVal tipo As TiposSexoENUM,
                             ByVal descripcion As String)
        Dim sSql = "INSERT INTO TIPOS_SEXO " &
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

    Public Shared Function SELECT_DESCRIPCION(ByVal tipo As TiposSexoENUM) As String
        Dim sDescripcion As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmmd As New SqlClient.SqlCommand("SELECT DESCRIPCION " &
                                                   "FROM TIPOS_SEXO " &
                                                   "WHERE TIPO = @TIPO", cnn)
                ' CByte matches both the Byte base of the enum and the TINYINT column.
                cmmd.Parameters.AddWithValue("@TIPO", CByte(tipo))
                Dim dr = cmmd.ExecuteReader
                ' Read's result is ignored, so a value with no row raises an exception at the next
                ' line. The lowercase column name still resolves, because the reader falls back to
                ' a case-insensitive name match.
                dr.Read()
                sDescripcion = dr("descripcion").ToString
                dr.Close()
            End Using
        End Using
        Return sDescripcion
    End Function

    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Emptying the table first lets INICIALIZA run again without duplicate-key errors on
        ' PK_TIPOS_SEXO.
        Using cmmd = New SqlClient.SqlCommand("DELETE FROM TIPOS_SEXO", trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using
        ' Indefinido (0) gets a real row, so a zero value still resolves to "INDEFINIDO".
        INSERT(trs, TiposSexoENUM.Indefinido, "INDEFINIDO")
        INSERT(trs, TiposSexoENUM.Masculino, "MASCULINO")
        INSERT(trs, TiposSexoENUM.Femenino, "FEMENINO")
    End Sub

End Class
