''' <summary>
''' Manages security groups in SEGURIDAD_GRUPOS, keyed by GRUPO, each with a PROTEGIDO flag and a
''' comment. CREATE, INSERT, DELETE and INICIALIZA run on the caller's transaction. CREATE calls
''' INICIALIZA, so the table and its SUPERVISORES row commit or roll back together. The EXISTE,
''' EXISTE_USUARIO_GRUPO and SELECT_ functions open a fresh connection per call;
''' EXISTE_USUARIO_GRUPO reads membership from SEGURIDAD_USUARIOS_GRUPOS, which this class only
''' queries.
''' </summary>
Public Class oSEGURIDAD_GRUPOS

    ' CREATE TABLE
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sSQL As String
        ' GRUPO is the primary key, so inserting a group name that already exists makes
        ' ExecuteNonQuery throw, and the caller must roll back the transaction.
        sSQL = "CREATE TABLE " & _
         "SEGURIDAD_GRUPOS (" & _
         "GRUPO NVARCHAR(50), " & _
         "PROTEGIDO BIT, " & _
         "COMENTARIOS NVARCHAR(255), CONSTRAINT PrimaryKey PRIMARY KEY (GRUPO))"
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' This runs after CREATE TABLE on the same transaction; in the opposite order, the insert
        ' would target a table that does not exist yet.
        Call INICIALIZA(trs)
    End Sub

    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, _
                               grupo As String, _
                               protegido As Boolean, _
                               comentarios As String)
        Using cmd As New SqlClient.SqlCommand( _
                                        "INSERT INTO SEGURIDAD_GRUPOS " & _
                                        "(GRUPO, PROTEGIDO, COMENTARIOS) VALUES " & _
                                        "(@GRUPO, @PROTEGIDO, @COMENTARIOS)", _
                                        trs.Connection, trs)

            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            ' AddWithValue sends a Boolean as a bit, which matches the PROTEGIDO column.
            cmd.Parameters.AddWithValue("@PROTEGIDO", protegido)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function EXISTE(grupo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", cn)
                ' If(grupo, "") replaces Nothing with an empty string, because a parameter whose
                ' value is Nothing counts as not supplied and the query would fail. An empty name
                ' simply matches no group and returns False.
                cmd.Parameters.AddWithValue("@GRUPO", If(grupo, ""))
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using

        End Using
    End Function

    Public Shared Function EXISTE_USUARIO_GRUPO(usuario As String, grupo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO AND GRUPO = @GRUPO", cn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                cmd.Parameters.AddWithValue("@GRUPO", grupo)
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using

        End Using
    End Function

    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, grupo As String)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", trs.Connection, trs)
            ' Only the SEGURIDAD_GRUPOS row is removed. Deleting a name that is not present
            ' affects zero rows and raises no error.
            cmd.Parameters.AddWithValue("@GRUPO", If(grupo, ""))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_COMENTARIOS(grupo As String) As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COMENTARIOS FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", cn)
                cmd.Parameters.AddWithValue("@GRUPO", grupo)
                ' When no row matches, ExecuteScalar returns Nothing and CStr passes it on as
                ' Nothing.
                Return CStr(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Function SELECT_PROTEGIDO(grupo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT PROTEGIDO FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", cn)
                cmd.Parameters.AddWithValue("@GRUPO", grupo)
                ' CBool(Nothing) is False, so a group that does not exist reads as not protected.
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
        ' Suited to a freshly created, empty table; a second call hits the GRUPO primary key with
        ' the same SUPERVISORES name and throws.
        Call INSERT(trs, "SUPERVISORES", True, "No tinen restricción de acceso.")
    End Sub

End Class
