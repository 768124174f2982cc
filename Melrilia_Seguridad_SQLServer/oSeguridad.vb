''' <summary>
''' The program's security: login, change of one's password, administration of users and the
''' access check, on the SEGURIDAD_* tables that ObreNex creates and seeds. Passwords are kept as
''' EncriptaDES(password, KeyDES, KeyDES), as the SUPERVISOR seed keeps its empty one.
''' </summary>
Public Class oSeguridad

    ''' <summary>
    ''' Asks for user and password until they are right or the dialog is cancelled. Only a right
    ''' pair changes mDATOS.USUARIO.
    ''' </summary>
    Public Shared Function Login() As Boolean
        Using f As New frmLogin
            f.ShowDialog()
            If f.CANCELADO Then Return False
            mDATOS.USUARIO = f.USUARIO
            Return True
        End Using
    End Function

    ''' <summary>
    ''' Changes the password of mDATOS.USUARIO.
    ''' </summary>
    Public Shared Sub CambiarPassword()
        Using f As New frmCambiarPassword
            f.ShowDialog()
        End Using
    End Sub

    Public Shared Sub AbmUsuarios()
        Using f As New frmUsuarios
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' True when any group of the user has INGRESO on the module; otherwise the user is told that
    ''' access is denied.
    ''' </summary>
    Public Shared Function INGRESO(usuario As String, sistema As String, menu As String, modulo As String) As Boolean
        For Each grupo As String In SELECT_GRUPOS_USUARIO(usuario)
            If oSEGURIDAD_PERMISOS.SELECT_INGRESO(grupo, sistema, menu, modulo) Then Return True
        Next
        MessageBox.Show("Acceso denegado." & vbNewLine & vbNewLine & "El usuario " & usuario & " no tiene permiso para ingresar a " & menu & " > " & modulo & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Return False
    End Function

    ''' <summary>
    ''' The user as stored when the password is right, "" when the user does not exist or the
    ''' password is wrong.
    ''' </summary>
    Friend Shared Function VALIDA_USUARIO(usuario As String, password As String) As String
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT USUARIO, CONTRASENIA FROM SEGURIDAD_USUARIOS " +
                                                  "WHERE USUARIO = @USUARIO", cnn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    ' Compared here rather than in the WHERE, so that the case of the Base64 text counts.
                    If dr.Read AndAlso dr("CONTRASENIA").ToString = EncriptaDES(password, KeyDES, KeyDES) Then
                        Return dr("USUARIO").ToString
                    End If
                End Using
            End Using
        End Using
        Return ""
    End Function

    Friend Shared Function SELECT_USUARIOS() As DataTable
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter("SELECT USUARIO, NOMBRE FROM SEGURIDAD_USUARIOS ORDER BY USUARIO", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Friend Shared Function SELECT_GRUPOS() As List(Of String)
        Return LISTA("SELECT GRUPO FROM SEGURIDAD_GRUPOS ORDER BY GRUPO", "")
    End Function

    Friend Shared Function SELECT_GRUPOS_USUARIO(usuario As String) As List(Of String)
        Return LISTA("SELECT GRUPO FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO", usuario)
    End Function

    ''' <summary>
    ''' The GRUPO column of the query's rows.
    ''' </summary>
    Private Shared Function LISTA(sql As String, usuario As String) As List(Of String)
        Dim grupos As New List(Of String)
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@USUARIO", usuario)
                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        grupos.Add(dr("GRUPO").ToString)
                    End While
                End Using
            End Using
        End Using
        Return grupos
    End Function

End Class
