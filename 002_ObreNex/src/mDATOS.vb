''' <summary>
''' The program's shared data: where it runs, who is logged in, and how to reach its SQL Server
''' database.
''' </summary>
Public Module mDATOS
    Public PATH_ARCHIVOS_DE_PROGRAMA As String
    ''' <summary>
    ''' The database's name, and the SISTEMA of the seeded security rows.
    ''' </summary>
    Public NOMBRE_BASE_DATOS As String = "AS"
    ''' <summary>
    ''' The logged-in user, stamped on every row written.
    ''' </summary>
    Public USUARIO As String = ""
    Public CONST_KEYDES As String = Melrilia_Encripta_Lib.KeyDES

    Public SERVIDOR_SQLSERVER As String = ""
    Public INSTANCIA_SQLSERVER As String = ""
    Public LOGIN_NAME_SQLSERVER As String = ""
    Public PASSWORD_SQLSERVER As String = ""

    ''' <summary>
    ''' The server, or server\instance when an instance is named.
    ''' </summary>
    Public Function SERVIDOR_INSTANCIA_SQLSERVER() As String
        If INSTANCIA_SQLSERVER = "" Then Return SERVIDOR_SQLSERVER
        Return SERVIDOR_SQLSERVER & "\" & INSTANCIA_SQLSERVER
    End Function

    Public Sub ParametrosConexionBaseDatos(servidor As String, instancia As String, login As String, password As String)
        SERVIDOR_SQLSERVER = servidor
        INSTANCIA_SQLSERVER = instancia
        LOGIN_NAME_SQLSERVER = login
        PASSWORD_SQLSERVER = password
    End Sub

    ''' <summary>
    ''' Connection string to the program's database. A timeout in seconds other than
    ''' Integer.MinValue replaces the default connection timeout.
    ''' </summary>
    Public Function CADENA_CONEXION_SQLSERVER(Optional timeout As Integer = Integer.MinValue) As String
        Return CADENA_CONEXION(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER, timeout)
    End Function

    Friend Function CADENA_CONEXION(servidor As String, base_datos As String, login As String, password As String, timeout As Integer) As String
        Dim cadena As New SqlClient.SqlConnectionStringBuilder
        cadena.DataSource = servidor
        cadena.InitialCatalog = base_datos
        cadena.UserID = login
        cadena.Password = password
        If timeout <> Integer.MinValue Then cadena.ConnectTimeout = timeout
        Return cadena.ConnectionString
    End Function
End Module
