' Keeps one row of five access flags in SEGURIDAD_MODULOS for each system, menu and module, and
' answers flag lookups for a given key. Writes run on the caller's SqlTransaction. CREATE builds
' the table and then calls INICIALIZA_SEGURIDAD_MODULOS, which reloads the default rows.
' DELETE_SEGURIDAD_MODULOS also clears the matching SEGURIDAD_PERMISOS rows. Each SELECT_ flag
' function opens its own connection and returns False when the key has no row. The Imports lets
' SqlCommand and SqlTransaction appear without the SqlClient prefix.
Imports System.Data.SqlClient

Public Class oSEGURIDAD_MODULOS

    ' CREATE TABLE
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sSQL As String
        ' The primary key spans SISTEMA, MENU and MODULO, so one module name may appear under
        ' several menus, but the same triple cannot be stored twice.
        sSQL = "CREATE TABLE " & _
         "SEGURIDAD_MODULOS (" & _
         "SISTEMA NVARCHAR(50), " & _
         "MENU NVARCHAR(50), " & _
         "MODULO NVARCHAR(100), " & _
         "INGRESO BIT, " & _
         "AGREGAR BIT, " & _
         "MODIFICAR BIT, " & _
         "BORRAR BIT, " & _
         "IMPRIMIR BIT, " & _
         "CONSTRAINT SEGURIDAD_MODULOS_PrimaryKey PRIMARY KEY (SISTEMA, MENU, MODULO))"
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Runs after the table exists and on the same transaction, so the table and its default
        ' rows are committed or rolled back together.
        Call INICIALIZA_SEGURIDAD_MODULOS(trs)
    End Sub

    ' SEGURIDAD_MODULOS
    Public Shared Sub INSERT_SEGURIDAD_MODULO(trs As SqlTransaction, _
                                        sistema As String, _
                                        menu As String, _
                                        modulo As String, _
                                        ingreso As Boolean, _
                                        agregar As Boolean, _
                                        modificar As Boolean, _
                                        borrar As Boolean, _
                                        imprimir As Boolean)
        ' Each Boolean flag is sent as a bit. A triple that is already present violates the
        ' primary key, and ExecuteNonQuery throws.
        Using cmd As New SqlCommand( _
                                    "INSERT INTO SEGURIDAD_MODULOS " & _
                                    "(SISTEMA, MENU, MODULO, INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) VALUES " & _
                                    "(@SISTEMA, @MENU, @MODULO, @INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", _
                                    trs.Connection, trs)

            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.Parameters.AddWithValue("@INGRESO", ingreso)
            cmd.Parameters.AddWithValue("@AGREGAR", agregar)
            cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
            cmd.Parameters.AddWithValue("@BORRAR", borrar)
            cmd.Parameters.AddWithValue("@IMPRIMIR", imprimir)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function SELECT_INGRESO(sistema As String, menu As String, modulo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' ExecuteScalar yields the INGRESO bit of the matching row, or Nothing when no row
            ' matches. CBool turns Nothing into False, so a module that was never registered reads
            ' as having no entry right.
            Using cmd As New SqlClient.SqlCommand("SELECT INGRESO FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Function SELECT_AGREGAR(sistema As String, menu As String, modulo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Same lookup as SELECT_INGRESO, but for AGREGAR; both default rows return True here.
            Using cmd As New SqlClient.SqlCommand("SELECT AGREGAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Function SELECT_MODIFICAR(sistema As String, menu As String, modulo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Same lookup for MODIFICAR; a missing triple again gives False.
            Using cmd As New SqlClient.SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Function SELECT_BORRAR(sistema As String, menu As String, modulo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Same lookup for BORRAR; a missing triple again gives False.
            Using cmd As New SqlClient.SqlCommand("SELECT BORRAR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Function SELECT_IMPRIMIR(sistema As String, menu As String, modulo As String) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Same lookup for IMPRIMIR; among the default rows, only SEGURIDAD/ADMINISTRACION
            ' returns False.
            Using cmd As New SqlClient.SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cn)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                Return CBool(cmd.ExecuteScalar)
            End Using

        End Using
    End Function

    Public Shared Sub DELETE_SEGURIDAD_MODULOS(trs As SqlTransaction, sistema As String, menu As String, modulo As String)
        ' Arguments of Nothing become empty strings, so every parameter carries a value. The
        ' module row is deleted first, and its permission rows follow in the next command.
        Using cmd As New SqlCommand("DELETE FROM SEGURIDAD_MODULOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
            cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
            cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
            cmd.ExecuteNonQuery()
        End Using

        ' The permissions delete runs in trs too, so a rollback undoes both. FROM is optional in a
        ' T-SQL DELETE, so this form matches rows just as the statement above does.
        Using cmd As New SqlClient.SqlCommand("DELETE SEGURIDAD_PERMISOS WHERE SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
            cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
            cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub INICIALIZA_SEGURIDAD_MODULOS(trs As SqlClient.SqlTransaction)
        ' 1) Borra toda la tabla
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_MODULOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' NOMBRE_BASE_DATOS becomes the SISTEMA value, so lookups must pass that same value to
        ' find these rows. For example, SELECT_INGRESO(NOMBRE_BASE_DATOS, "ARCHIVOS", "INHUMADOS")
        ' returns True.
        Call INSERT_SEGURIDAD_MODULO(trs, NOMBRE_BASE_DATOS, "ARCHIVOS", "INHUMADOS", True, True, True, True, True)
        ' Only IMPRIMIR is False in this row, so SELECT_IMPRIMIR for this module returns False
        ' while the other four lookups return True.
        Call INSERT_SEGURIDAD_MODULO(trs, NOMBRE_BASE_DATOS, "SEGURIDAD", "ADMINISTRACION", True, True, True, True, False)
    End Sub

End Class
