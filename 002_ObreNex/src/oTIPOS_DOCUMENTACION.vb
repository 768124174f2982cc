''' <summary>
''' Defines TIPOS_DOCUMENTACION as a fixed lookup of document types keyed by TiposDocumentacionENUM
''' values. CREATE builds the table and then fills it through INICIALIZA in the same transaction.
''' SELECT_DESCRIPCION reads a single description on its own connection.
''' </summary>
Public Class oTIPOS_DOCUMENTACION
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE TIPOS_DOCUMENTACION (TIPO SMALLINT NOT NULL, DESCRIPCION NVARCHAR(40), CONSTRAINT PK_TIPOS_DOCUMENTACION PRIMARY KEY (TIPO))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub

    ''' <summary>
    ''' The enum value goes to AddWithValue unchanged and is sent as its underlying integer to the
    ''' SMALLINT TIPO column. A value that is already stored violates PK_TIPOS_DOCUMENTACION.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             tipo As TiposDocumentacionENUM,
                             descripcion As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TIPOS_DOCUMENTACION " +
                                              "(TIPO, DESCRIPCION) " +
                                              "VALUES " +
                                              "(@TIPO, @DESCRIPCION)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TIPO", tipo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_DESCRIPCION(tipo As TiposDocumentacionENUM) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' In Visual Basic, CStr of an enum gives its numeric value, so the query compares TIPO
            ' with the same number that INSERT stored.
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TIPOS_DOCUMENTACION WHERE TIPO = " & CStr(tipo), cnn)
                Dim dr As SqlClient.SqlDataReader
                dr = cmd.ExecuteReader
                dr.Read()
                Dim Res As String = dr(0).ToString
                dr.Close()
                Return Res
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Deletes every row and then inserts one row for each of the seven listed enum members.
    ''' Because the DELETE runs first, rerunning this resets the descriptions without any
    ''' primary-key clash.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TIPOS_DOCUMENTACION", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INSERT(trs, TiposDocumentacionENUM.CertificadoDefuncion, "CERTIFICADO DE DEFUNCION")
        INSERT(trs, TiposDocumentacionENUM.PermisoInhumacion, "PERMISO DE INHUMACION")
        INSERT(trs, TiposDocumentacionENUM.ReciboRecaudaciones, "RECIBO DE RECAUDACIONES")
        INSERT(trs, TiposDocumentacionENUM.ConstanciaJudicial, "CONSTANCIAS JUDICIAL")
        INSERT(trs, TiposDocumentacionENUM.CertificadoescasosRecursos, "CERTIFICADO DE ESCASOS RECURSOS")
        INSERT(trs, TiposDocumentacionENUM.SolicitudMunicipal, "SOLICITUD MUNICIPAL")
        INSERT(trs, TiposDocumentacionENUM.Otros, "OTROS (DETALLAR EN OBSERVACIONES)")
    End Sub

End Class
