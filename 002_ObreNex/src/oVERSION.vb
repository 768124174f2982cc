''' <summary>
''' Records the database's version state in two tables. The shared fields hold a version number and
''' date kept in code. CREATE_VERSION and CREATE_VERSION_HISTORIAL create tables without keys.
''' UPDATE_VERSION keeps VERSION as a single record by inserting into an empty table and otherwise
''' updating it, while INSERT_HISTORIAL_VERSION appends log rows. The two SELECT_VERSION variants
''' differ only in connection: one uses the caller's transaction, the other opens its own, and both
''' return 0 when VERSION is empty. LLAVE is written and read on separate connections.
''' </summary>
Public Class oVERSION

#Region "FECHAS DE VERSION"
    ''' <summary>
    ''' These are Shared fields rather than Const, so other code can reassign them at run time.
    ''' </summary>
    Public Shared CONST_VERSION_NUMERO_CODIGO_FUENTE As Integer = 1001
    Public Shared CONST_FECHA_VERSION_BASE As New Date(2024, 10, 30)
#End Region

#Region "CREATE TABLE VERSION"
    Public Shared Sub CREATE_VERSION(ByVal trs As SqlClient.SqlTransaction)
        ' VERSION has no primary key. Keeping it to one row depends on UPDATE_VERSION. LLAVE holds
        ' at most 8 characters.
        Dim sSql As String = "CREATE TABLE VERSION (NUMERO INT, " &
                                                    "FECHA DATE, " &
                                                    "LLAVE NVARCHAR(8), " &
                                                    "F_MODI DATETIME)"

        Using cmmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub CREATE_VERSION_HISTORIAL(ByVal trs As SqlClient.SqlTransaction)
        ' VERSION_HISTORIAL is append-only and has no key. Every INSERT_HISTORIAL_VERSION call
        ' adds a row, even for a repeated NUMERO.
        Dim sSql As String = "CREATE TABLE VERSION_HISTORIAL (NUMERO INT, " &
                                                    "VERSION_PROGRAMA NVARCHAR(30), " &
                                                    "FECHA_LANZAMIENTO DATE, " &
                                                    "COMENTARIOS NVARCHAR(255), " &
                                                    "F_ALTA DATETIME)"

        Using cmmd As New SqlClient.SqlCommand(sSql, trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "SELECT"
    ''' <summary>
    ''' This instance overload runs on the caller's transaction, so it sees that transaction's
    ''' uncommitted writes. Right after CREATE_VERSION, before any UPDATE_VERSION, it returns 0.
    ''' </summary>
    Public Function SELECT_VERSION(ByVal trs As SqlClient.SqlTransaction) As Integer
        Dim numero_version As Integer
        Using cmmd As New SqlClient.SqlCommand("SELECT NUMERO FROM VERSION", trs.Connection, trs)
            Dim dr = cmmd.ExecuteReader
            If dr.Read Then
                ' Without ORDER BY only the first returned row is used. A NULL NUMERO would fail
                ' the CInt conversion.
                numero_version = CInt(dr(0))
            Else
                numero_version = 0
            End If
            ' The reader must be closed before the transaction's connection runs another command,
            ' because a connection without MARS allows only one open reader.
            dr.Close()
        End Using
        Return numero_version
    End Function
    ''' <summary>
    ''' This shared overload opens its own connection, so it does not see uncommitted changes of an
    ''' open transaction on another connection.
    ''' </summary>
    Public Shared Function SELECT_VERSION() As Integer
        Dim numero_version As Integer
        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmmd As New SqlClient.SqlCommand("SELECT NUMERO FROM VERSION", cnn)
                Dim dr = cmmd.ExecuteReader
                If dr.Read Then
                    numero_version = CInt(dr(0))
                Else
                    numero_version = 0
                End If
                dr.Close()
            End Using
        End Using

        Return numero_version
    End Function
#End Region

#Region "UPDATE"
    Public Shared Sub UPDATE_VERSION(ByVal trs As SqlClient.SqlTransaction,
                              ByVal numero_version As Integer,
                              ByVal fecha_version As Date)
        ' The row count picks INSERT or UPDATE. After the first call VERSION holds one row, and
        ' later calls rewrite it.
        Dim iCount As Integer
        Using cmmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM VERSION", trs.Connection, trs)
            iCount = Convert.ToInt32(cmmd.ExecuteScalar)
        End Using

        If iCount = 0 Then
            ' LLAVE is left NULL here. Only UPDATE_VERSION_LLAVE fills it.
            Using cmmd As New SqlClient.SqlCommand("INSERT INTO VERSION " &
                                                   "(NUMERO, " &
                                                   "FECHA, " &
                                                   "F_MODI) " &
                                           "VALUES (@NUMERO, @FECHA, @F_MODI)", trs.Connection, trs)
                cmmd.Parameters.AddWithValue("@NUMERO", numero_version)
                cmmd.Parameters.AddWithValue("@FECHA", fecha_version)
                ' F_MODI comes from the local clock at the time of the call.
                cmmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmmd.ExecuteNonQuery()
            End Using
        Else
            ' There is no WHERE clause, so every row takes the new values. With the single row
            ' kept by this method, that row is the version record.
            Using cmmd As New SqlClient.SqlCommand("UPDATE VERSION " &
                                                   "SET NUMERO = @NUMERO, " &
                                                   "FECHA = @FECHA, " &
                                                   "F_MODI = @F_MODI", trs.Connection, trs)
                cmmd.Parameters.AddWithValue("@NUMERO", numero_version)
                cmmd.Parameters.AddWithValue("@FECHA", fecha_version)
                cmmd.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmmd.ExecuteNonQuery()
            End Using
        End If
    End Sub
    Public Shared Sub INSERT_HISTORIAL_VERSION(ByVal trs As SqlClient.SqlTransaction,
                                               ByVal numero As Integer,
                              ByVal product_version As String,
                              ByVal fecha_lanzamiento As Date,
                              ByVal comentarios As String)
        Using cmmd As New SqlClient.SqlCommand("INSERT INTO VERSION_HISTORIAL " &
                                                   "(NUMERO, " &
                                                   "VERSION_PROGRAMA, " &
                                                   "FECHA_LANZAMIENTO, " &
                                                   "COMENTARIOS, " &
                                                   "F_ALTA) " &
                                           "VALUES (@NUMERO, @VERSION_PROGRAMA, @FECHA_LANZAMIENTO, @COMENTARIOS, @F_ALTA)", trs.Connection, trs)
            cmmd.Parameters.AddWithValue("@NUMERO", numero)
            cmmd.Parameters.AddWithValue("@VERSION_PROGRAMA", product_version)
            cmmd.Parameters.AddWithValue("@FECHA_LANZAMIENTO", fecha_lanzamiento)
            cmmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' F_ALTA is stamped with the local time of insertion, separate from the supplied
            ' launch date.
            cmmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' This runs on its own connection, outside any transaction, and updates every VERSION row. If
    ''' VERSION is still empty, no row is affected and the key is not stored.
    ''' </summary>
    Public Shared Sub UPDATE_VERSION_LLAVE(ByVal llave As String)

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmmd As New SqlClient.SqlCommand("UPDATE VERSION " &
                                                   "SET LLAVE = @LLAVE", cnn)
                cmmd.Parameters.AddWithValue("@LLAVE", llave)
                cmmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' This instance method returns an empty string when VERSION has no row. A NULL LLAVE also
    ''' yields an empty string through DBNull's ToString, so callers cannot tell the two cases
    ''' apart.
    ''' </summary>
    Public Function SELECT_VERSION_LLAVE() As String
        Dim llave As String

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmmd As New SqlClient.SqlCommand("SELECT LLAVE FROM VERSION", cnn)
                Dim dr As SqlClient.SqlDataReader = cmmd.ExecuteReader()
                If dr.Read Then
                    llave = dr(0).ToString
                Else
                    llave = ""
                End If
                dr.Close()
            End Using
        End Using
        Return llave
    End Function
End Class
