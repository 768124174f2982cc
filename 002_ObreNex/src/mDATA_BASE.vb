''' <summary>
''' The database itself, asked of the server's master database on a connection of its own.
''' </summary>
Public Module mDATA_BASE
    Private Function CADENA_MASTER(servidor As String, instancia As String, login As String, password As String) As String
        If instancia <> "" Then servidor = servidor & "\" & instancia
        Return CADENA_CONEXION(servidor, "master", login, password, Integer.MinValue)
    End Function

    ''' <summary>
    ''' An unreachable server throws.
    ''' </summary>
    Public Function EXISTE_DATABASE(servidor As String, instancia As String, login As String, password As String, nombre As String) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_MASTER(servidor, instancia, login, password))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM sys.databases WHERE name = @NAME", cnn)
                cmd.Parameters.AddWithValue("@NAME", nombre)
                Return CInt(cmd.ExecuteScalar) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Creates the database with its data and log files in the folder given.
    ''' </summary>
    Public Sub CREATE_DATABASE(servidor As String, instancia As String, folder As String, nombre As String, login As String, password As String)
        Dim archivo As String = IO.Path.Combine(folder, nombre)
        Using cnn As New SqlClient.SqlConnection(CADENA_MASTER(servidor, instancia, login, password))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("CREATE DATABASE [" & nombre & "] " &
                                                  "ON (NAME = '" & nombre & "', FILENAME = '" & archivo & ".mdf') " &
                                                  "LOG ON (NAME = '" & nombre & "_log', FILENAME = '" & archivo & "_log.ldf')", cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Drops the database. Pooled connections are cleared first, as the server drops no database
    ''' in use.
    ''' </summary>
    Public Sub DROP_DATABASE(servidor As String, instancia As String, nombre As String, login As String, password As String)
        SqlClient.SqlConnection.ClearAllPools()
        Using cnn As New SqlClient.SqlConnection(CADENA_MASTER(servidor, instancia, login, password))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("DROP DATABASE [" & nombre & "]", cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
