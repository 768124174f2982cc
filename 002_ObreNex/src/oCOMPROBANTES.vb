''' <summary>
''' Reads and writes COMPROBANTES rows, each holding a number, a date, a person, a description, a
''' rubro code and notes, plus audit stamps. CREATE builds the table, and INSERT, UPDATE and DELETE
''' run on the caller's transaction. SELECT_COUNT and SELECT_MAX_NUMERO open their own connection
''' and so run outside that transaction. INSERT picks the next REGISTRO itself and returns it, and
''' that key is what UPDATE and DELETE take. The shared SQL query joins each comprobante to
''' TABLA_PERSONAS by NUMERO_PERSONA and to TABLA_RUBROS by CODIGO_RUBRO.
''' </summary>
Public Class oCOMPROBANTES

    ''' <summary>
    ''' Both joins are LEFT, so a comprobante with no matching person or rubro still appears, with
    ''' NUMERO_DOCUMENTO or DESCRIPCION_RUBRO as NULL. The rubro description is renamed because
    ''' COMPROBANTES.* already brings in a DESCRIPCION column.
    ''' </summary>
    Public Shared SQL As String =
                                  "SELECT " &
                                  "COMPROBANTES.*," &
                                  "TABLA_PERSONAS.NUMERO_DOCUMENTO," &
                                  "TABLA_RUBROS.DESCRIPCION AS DESCRIPCION_RUBRO " &
                                  "FROM " &
                                  "COMPROBANTES " &
                                  "LEFT JOIN TABLA_PERSONAS ON TABLA_PERSONAS.NUMERO = COMPROBANTES.NUMERO_PERSONA " &
                                  "LEFT JOIN TABLA_RUBROS ON TABLA_RUBROS.CODIGO = COMPROBANTES.CODIGO_RUBRO"
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' The primary key is REGISTRO, not NUMERO, so two rows may share a NUMERO. NUMERO_PERSONA
        ' is required, and every other data column may be NULL.
        Dim sql As String = "CREATE TABLE COMPROBANTES (" &
                           "REGISTRO INT NOT NULL, " &
                           "NUMERO INT NOT NULL, " &
                           "FECHA DATETIME, " &
                           "NUMERO_PERSONA INT NOT NULL," &
                           "NOMBRE_PERSONA NVARCHAR(50), " &
                           "DESCRIPCION NVARCHAR(128)," &
                           "CODIGO_RUBRO SMALLINT, " &
                           "OBSERVACIONES NVARCHAR(255), " &
                           "F_ALTA DATETIME, " &
                           "F_MODI DATETIME, " &
                           "USUARIO NVARCHAR(30)," &
                           "CONSTRAINT PK_COMPROBANTES PRIMARY KEY (REGISTRO))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function INSERT(ByVal trs As SqlClient.SqlTransaction, numero As Integer, fecha As DateTime,
                                  numero_persona As Integer, nombre_persona As String, descripcion As String,
                                  codigo_rubro As Short, observaciones As String) As Integer
        Dim registro As Integer

        ' The next REGISTRO is one past the highest in the table, read inside the same transaction
        ' as the INSERT: with REGISTRO 1, 2 and 7 present, the new row gets 8. On an empty table
        ' MAX returns a single NULL row, which gives 1.
        Using cmd As New SqlClient.SqlCommand("SELECT MAX(REGISTRO) FROM COMPROBANTES", trs.Connection, trs)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                If Not IsDBNull(dr(0)) Then
                    registro = CInt(dr(0)) + 1
                Else
                    registro = 1
                End If
            Else
                registro = 1
            End If
            ' The reader must be closed here: by default a connection allows only one open reader,
            ' and the INSERT below uses the same connection.
            dr.Close()
        End Using
        Using cmd As New SqlClient.SqlCommand("INSERT INTO COMPROBANTES (" &
                                   "REGISTRO, " &
                                   "NUMERO, " &
                                   "FECHA, " &
                                   "NUMERO_PERSONA, " &
                                   "NOMBRE_PERSONA," &
                                   "DESCRIPCION, " &
                                   "CODIGO_RUBRO, " &
                                   "OBSERVACIONES, " &
                                   "F_ALTA, " &
                                   "USUARIO) VALUES (" &
                                   "@REGISTRO, " &
                                   "@NUMERO, " &
                                   "@FECHA, " &
                                   "@NUMERO_PERSONA, " &
                                   "@NOMBRE_PERSONA," &
                                   "@DESCRIPCION, " &
                                   "@CODIGO_RUBRO, " &
                                   "@OBSERVACIONES, " &
                                   "@F_ALTA, " &
                                   "@USUARIO)", trs.Connection, trs)
            ' Parameters are bound by name, so the order of these calls does not have to follow
            ' the column list.
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@NUMERO_PERSONA", numero_persona)
            cmd.Parameters.AddWithValue("@NOMBRE_PERSONA", nombre_persona)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@CODIGO_RUBRO", codigo_rubro)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_ALTA", Now)
            ' USUARIO is written into the row as it stands when the call runs, and UPDATE
            ' overwrites it the same way.
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

        ' Callers need this value to later UPDATE or DELETE the row just added.
        Return registro


    End Function
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, registro As Integer, numero As Integer, fecha As DateTime,
                             numero_persona As Integer, nombre_persona As String, descripcion As String,
                             codigo_rubro As Short, observaciones As String)
        ' REGISTRO only selects the row and is never changed. F_ALTA keeps the INSERT time, while
        ' F_MODI gets the current time. An unknown REGISTRO updates nothing and raises no error.
        Using cmd As New SqlClient.SqlCommand("UPDATE COMPROBANTES SET  " &
                                   "NUMERO = @NUMERO," &
                                   "FECHA = @FECHA,  " &
                                   "NUMERO_PERSONA = @NUMERO_PERSONA,  " &
                                   "NOMBRE_PERSONA = @NOMBRE_PERSONA, " &
                                   "DESCRIPCION = @DESCRIPCION,  " &
                                   "CODIGO_RUBRO = @CODIGO_RUBRO,  " &
                                   "OBSERVACIONES = @OBSERVACIONES,  " &
                                   "F_MODI = @F_MODI,  " &
                                   "USUARIO = @USUARIO  " &
                                   "WHERE  " &
                                   "REGISTRO = @REGISTRO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@NUMERO_PERSONA", numero_persona)
            cmd.Parameters.AddWithValue("@NOMBRE_PERSONA", nombre_persona)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@CODIGO_RUBRO", codigo_rubro)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_MODI", Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal registro As Integer)
        Using cmd As New SqlClient.SqlCommand("DELETE COMPROBANTES WHERE REGISTRO = @REGISTRO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO", registro)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function SELECT_COUNT(ByVal registro As Integer) As Integer
        ' Its own connection is not part of any transaction the caller holds. Because REGISTRO is
        ' the key, the count is 0 or 1.
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM COMPROBANTES WHERE REGISTRO = @REGISTRO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO", registro)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
    Public Shared Function SELECT_MAX_NUMERO() As Integer
        Dim NUMERO As Integer
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Returns the highest NUMERO, or 0 when the table is empty and MAX yields NULL; for
            ' example, with NUMERO 3 and 9 present it returns 9.
            Using cmd As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM COMPROBANTES", cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not IsDBNull(dr(0)) Then
                        NUMERO = dr(0)
                    Else
                        NUMERO = 0
                    End If
                Else
                    NUMERO = 0
                End If
                dr.Close()
            End Using
        End Using
        Return NUMERO
    End Function
End Class
