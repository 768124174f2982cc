''' <summary>
''' Maintains SEGURIDAD_USUARIOS_GRUPOS, which links user logins to group names with the pair
''' USUARIO and GRUPO as its primary key, so a user can belong to several groups but only once to
''' each. INSERT and DELETE run on the caller's transaction, and EXISTE opens its own connection.
''' CREATE builds the table and seeds the link from SUPERVISOR to SUPERVISORES. That link ties the
''' user seeded by oSEGURIDAD_USUARIOS to the group that oSEGURIDAD_PERMISOS seeds with a row for
''' every module. The table has no foreign keys, so a link can exist before, or without, the
''' matching user row.
''' </summary>
Public Class oSEGURIDAD_USUARIOS_GRUPOS
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SEGURIDAD_USUARIOS_GRUPOS " +
            "(USUARIO NVARCHAR(20), GRUPO NVARCHAR(50), " +
            "CONSTRAINT SEGURIDAD_USUARIOS_GRUPOSPrimaryKey PRIMARY KEY (USUARIO, GRUPO))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INICIALIZA(trs)
    End Sub

    Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction,
                             usuario As String,
                             sistema As String,
                             derechos As Int32)
        Using cmd As New SqlClient.SqlCommand("UPDATE SEGURIDAD_DERECHOS " +
                                              "SET DERECHOS = @DERECHOS " +
                                              "WHERE USUARIO = @USUARIO " +
                                              "AND SISTEMA = @SISTEMA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@DERECHOS", derechos)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A pair that is already present violates the primary key and throws a SqlException.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             usuario As String,
                             grupo As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_USUARIOS_GRUPOS " +
                                              "(USUARIO, GRUPO) " +
                                              "VALUES " +
                                              "(@USUARIO, @GRUPO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes only this one membership, so the user's other groups stay.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, usuario As String, grupo As String)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_USUARIOS_GRUPOS " +
                                              "WHERE USUARIO = @USUARIO " +
                                              "AND GRUPO = @GRUPO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Unlike the other INICIALIZA methods, this one does not clear the table first. Calling it
    ''' again while the link exists therefore fails on the primary key.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
        ' Supervisores
        INSERT(trs, "SUPERVISOR", "SUPERVISORES")
    End Sub

    ''' <summary>
    ''' Returns True when the pair is present. Because the query matches the whole primary key, the
    ''' count is 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(usuario As String, grupo As String) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS_GRUPOS " +
                                                  "WHERE USUARIO = @USUARIO AND GRUPO = @GRUPO", cnn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                cmd.Parameters.AddWithValue("@GRUPO", grupo)
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

End Class
