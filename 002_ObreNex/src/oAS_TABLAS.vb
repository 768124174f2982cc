''' <summary>
''' Keeps one row per application table in AS_TABLAS, keyed by table name, with a version number,
''' the version date, and creation and change timestamps. Every method runs its command on the
''' caller's transaction, so the caller opens, commits or rolls back that transaction. CREATE has to
''' run before any other call. INICIALIZA then seeds the rows; after that, SELECT_VERSION reads a
''' version, EXISTE tests for a row and UPDATE moves a row forward. INSERT stamps F_ALTA and UPDATE
''' stamps F_MODI with the local clock.
''' </summary>
Public Class oAS_TABLAS

    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE AS_TABLAS (TABLA NVARCHAR(128)" &
                            ", VERSION INT" &
                            ", F_VERSION DATETIME" &
                            ", F_ALTA DATETIME" &
                            ", F_MODI DATETIME" &
                            ", CONSTRAINT PK_AS_TABLAS PRIMARY KEY (TABLA))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function SELECT_VERSION(ByVal trs As SqlClient.SqlTransaction, tabla As String) As Integer
        ' When no row has that TABLA, ExecuteScalar returns Nothing, and the implicit conversion
        ' to Integer turns it into 0, so a table with no row reads as version 0.
        Using cmd As New SqlClient.SqlCommand("SELECT VERSION FROM AS_TABLAS WHERE TABLA = @TABLA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", tabla)
            Return cmd.ExecuteScalar
        End Using
    End Function
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, tabla As String, numero_version As Integer, fecha_version As Date)
        ' TABLA is the primary key, so inserting a name that already has a row fails; check with
        ' EXISTE first or call UPDATE instead. F_MODI stays NULL until the first UPDATE.
        Using cmd As New SqlClient.SqlCommand("INSERT INTO AS_TABLAS (TABLA, VERSION, F_VERSION, F_ALTA) VALUES (@TABLA, @VERSION, @F_VERSION, @F_ALTA)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", tabla)
            cmd.Parameters.AddWithValue("@VERSION", numero_version)
            cmd.Parameters.AddWithValue("@F_VERSION", fecha_version)
            cmd.Parameters.AddWithValue("@F_ALTA", Now)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, tabla As String)
        Using cmd As New SqlClient.SqlCommand("DELETE AS_TABLAS WHERE TABLA = @TABLA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", tabla)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, tabla As String, numero_version As Integer, fecha_version As Date)
        ' F_ALTA keeps the value INSERT wrote; only VERSION, F_VERSION and F_MODI change. A TABLA
        ' with no row matches nothing, and the call completes without error and without changes.
        Using cmd As New SqlClient.SqlCommand("UPDATE AS_TABLAS SET VERSION = @VERSION, F_VERSION = @F_VERSION, F_MODI = @F_MODI WHERE TABLA = @TABLA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", tabla)
            cmd.Parameters.AddWithValue("@VERSION", numero_version)
            cmd.Parameters.AddWithValue("@F_VERSION", fecha_version)
            cmd.Parameters.AddWithValue("@F_MODI", Now)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function EXISTE(ByVal trs As SqlClient.SqlTransaction, tabla As String) As Boolean
        Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM AS_TABLAS WHERE TABLA = @TABLA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@TABLA", tabla)
            ' COUNT(*) comes back as an int, and because TABLA is the key the count is only ever 0
            ' or 1.
            If CInt(cmd.ExecuteScalar) > 0 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function

    Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
        ' Each of these fourteen names gets the same version number and date from oVERSION.
        ' Because INSERT rejects a duplicate key, a second run against the same AS_TABLAS fails at
        ' the first name.
        INSERT(trs, "COMPROBANTES", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "PARAMETROS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "SEGURIDAD_GRUPOS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "SEGURIDAD_MODULOS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "SEGURIDAD_PERMISOS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "SEGURIDAD_USUARIOS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "SEGURIDAD_USUARIOS_GRUPOS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "TABLA_PERSONAS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "TABLA_RUBROS", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "TIPOS_DOCUMENTACION", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "TIPOS_DOCUMENTO", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "TIPOS_SEXO", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "VERSION", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
        INSERT(trs, "VERSION_HISTORIAL", oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)
    End Sub

End Class
