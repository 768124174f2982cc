''' <summary>
''' Maintains TABLA_RUBROS, a list of codes and descriptions keyed by a SMALLINT CODIGO, with
''' columns for creation time, modification time and user. Writes take the caller's transaction and
''' stamp Date.Now together with the USUARIO value visible from this class. Reads open their own
''' connection. Unlike the other tables here, CREATE adds no rows.
''' </summary>
Public Class oTABLA_RUBROS
    ''' <summary>
    ''' A shared, writable query text that selects every column and row. None of the methods in this
    ''' class use it.
    ''' </summary>
    Public Shared SQL As String = "SELECT * FROM TABLA_RUBROS"
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE TABLA_RUBROS (
                           CODIGO SMALLINT NOT NULL, 
                           DESCRIPCION NVARCHAR(40), 
                           F_ALTA DATETIME,
                           F_MODI DATETIME,
                           USUARIO NVARCHAR(30),
                           CONSTRAINT PK_TABLA_RUBROS PRIMARY KEY (CODIGO))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' F_ALTA gets the local clock time, and F_MODI stays NULL until the first UPDATE. USUARIO
    ''' comes from a member visible to this class, not from a parameter. A repeated CODIGO throws on
    ''' PK_TABLA_RUBROS.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             codigo As Int16,
                             descripcion As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TABLA_RUBROS " +
                                              "(CODIGO, DESCRIPCION, F_ALTA, USUARIO) " +
                                              "VALUES " +
                                              "(@CODIGO, @DESCRIPCION, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites DESCRIPCION, stamps F_MODI and replaces USUARIO with the current value, while
    ''' F_ALTA keeps its value from the insert. An unknown CODIGO changes nothing.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction,
                             codigo As Int16,
                             descripcion As String)
        Using cmd As New SqlClient.SqlCommand("UPDATE TABLA_RUBROS SET " +
                                              "DESCRIPCION = @DESCRIPCION, " +
                                              "F_MODI = @F_MODI, USUARIO = @USUARIO " +
                                              "WHERE CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The code goes into the SQL text through CStr, so codigo 12 gives WHERE CODIGO = 12. A NULL
    ''' DESCRIPCION comes back as an empty string through DBNull.ToString.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(codigo As Int16) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM TABLA_RUBROS WHERE CODIGO = " & CStr(codigo), cnn)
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
    ''' Deletes by code in the caller's transaction. A code with no row is a no-op.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, codigo As Int16)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TABLA_RUBROS WHERE CODIGO = " & CStr(codigo), trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' COUNT(*) on the key can only be 0 or 1. CLng converts the boxed Integer result.
    ''' </summary>
    Public Shared Function EXISTE(codigo As Int16) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM TABLA_RUBROS " +
                                                  "WHERE CODIGO = " & CStr(codigo), cnn)
                If CLng(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
End Class
