Imports Melrilia_Encripta_Lib.Module1

''' <summary>
''' Table helper for SEGURIDAD_USUARIOS, which holds one row per login with a stored password, a
''' display name and a PROTEGIDO flag. Writes use the caller's transaction, and reads open their own
''' connection.
''' </summary>
Public Class oSEGURIDAD_USUARIOS
    ''' <summary>
    ''' Creates the table and then, in the same transaction, seeds the SUPERVISOR account through
    ''' INICIALIZA_SEGURIDAD_USUARIOS.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SEGURIDAD_USUARIOS " +
        "(USUARIO NVARCHAR(20), CONTRASENIA NVARCHAR(50), NOMBRE NVARCHAR(50), PROTEGIDO BIT, " +
        "CONSTRAINT SEGURIDAD_USUARIOSPrimaryKey PRIMARY KEY (USUARIO))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        INICIALIZA_SEGURIDAD_USUARIOS(trs)
    End Sub

    ''' <summary>
    ''' Stores password in CONTRASENIA exactly as given, with no transformation here. A USUARIO that
    ''' is already present violates the primary key and makes ExecuteNonQuery throw.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             usuario As String,
                             password As String,
                             nombre As String,
                             protegido As Boolean)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_USUARIOS " +
                                              "(USUARIO, CONTRASENIA, NOMBRE, PROTEGIDO) " +
                                              "VALUES " +
                                              "(@USUARIO, @CONTRASENIA, @NOMBRE, @PROTEGIDO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.Parameters.AddWithValue("@CONTRASENIA", password)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@PROTEGIDO", protegido)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the user row and then the user's group links, both in the caller's transaction, so a
    ''' rollback restores both. SEGURIDAD_USUARIOS_GRUPOS must already exist or the second command
    ''' fails. For an unknown user, both statements are no-ops.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, usuario As String)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Tests for the user on the primary key using its own connection, so COUNT(*) is 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(usuario As String) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS " +
                                                  "WHERE USUARIO = @USUARIO", cnn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns NOMBRE, or an empty string when no user matches. A NULL NOMBRE also comes back as an
    ''' empty string through DBNull.ToString.
    ''' </summary>
    Public Shared Function SELECT_NOMBRE(usuario As String) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE FROM SEGURIDAD_USUARIOS " +
                                                  "WHERE USUARIO = @USUARIO", cnn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
                If dr.Read Then
                    Return dr("nombre").ToString
                Else
                    Return ""
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' When no row matches, ExecuteScalar returns Nothing, and CBool(Nothing) gives False, so an
    ''' unknown user reads as not protected.
    ''' </summary>
    Public Shared Function SELECT_PROTEGIDO(usuario As String) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT PROTEGIDO FROM SEGURIDAD_USUARIOS " +
                                                  "WHERE USUARIO = @USUARIO", cnn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                SELECT_PROTEGIDO = CBool(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Replaces CONTRASENIA with the given value as is. For an unknown user no row is touched and
    ''' no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE_PASSWORD(trs As SqlClient.SqlTransaction, usuario As String, password As String)
        Using cmd As New SqlClient.SqlCommand("UPDATE SEGURIDAD_USUARIOS " +
                                              "SET CONTRASENIA = @CONTRASENIA " +
                                              "WHERE USUARIO = @USUARIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CONTRASENIA", password)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets or clears PROTEGIDO for one user. An unknown user is a silent no-op here too.
    ''' </summary>
    Public Shared Sub UPDATE_SEGURIDAD_USUARIOS_PROTEGIDO(trs As SqlClient.SqlTransaction, usuario As String, protegido As Boolean)
        Using cmd As New SqlClient.SqlCommand("UPDATE SEGURIDAD_USUARIOS " +
                                              "SET PROTEGIDO = @PROTEGIDO " +
                                              "WHERE USUARIO = @USUARIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@PROTEGIDO", protegido)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Seeds the SUPERVISOR login with PROTEGIDO set and a display name of SUPERVISOR. Its password
    ''' is the result of EncriptaDES, called with KeyDES as both its second and third arguments.
    ''' oSEGURIDAD_USUARIOS_GRUPOS.INICIALIZA links this same login to the SUPERVISORES group.
    ''' </summary>
    Public Shared Sub INICIALIZA_SEGURIDAD_USUARIOS(trs As SqlClient.SqlTransaction)
        INSERT(trs, "SUPERVISOR", EncriptaDES("", KeyDES, KeyDES), "SUPERVISOR", True)
    End Sub

    ''' <summary>
    ''' This overload tests membership in SEGURIDAD_USUARIOS_GRUPOS, not in this class's own table.
    ''' Its query is the same as the one in oSEGURIDAD_USUARIOS_GRUPOS.EXISTE.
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
