''' <summary>
''' Keeps the SEGURIDAD_PERMISOS table, which holds one row per group and module, keyed by GRUPO,
''' SISTEMA, MENU and MODULO, with five BIT flags for entry, add, modify, delete and print. CREATE,
''' INSERT, UPDATE, DELETE and INICIALIZA all run on the caller's SqlTransaction and its connection,
''' so they commit or roll back together with the caller's other work. EXISTE and the SELECT_
''' readers each open their own connection from CADENA_CONEXION_SQLSERVER and use no transaction.
''' Each SELECT_ reader calls EXISTE first and returns False when no row matches, so a missing
''' permission row reads as denied. CREATE needs SEGURIDAD_MODULOS to exist already, because
''' INICIALIZA fills the new table from it.
''' </summary>
Public Class oSEGURIDAD_PERMISOS
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        Dim sql As String = "CREATE TABLE SEGURIDAD_PERMISOS " +
            "(GRUPO NVARCHAR(50), SISTEMA NVARCHAR(50), MENU NVARCHAR(50), MODULO NVARCHAR(100), " +
            "INGRESO BIT, AGREGAR BIT, MODIFICAR BIT, BORRAR BIT, IMPRIMIR BIT, " +
            "CONSTRAINT SEGURIDAD_PERMISOSPrimaryKey PRIMARY KEY (GRUPO, SISTEMA, MENU, MODULO))"
        ' The DDL runs inside the caller's transaction, so on SQL Server a rollback undoes the new
        ' table and its seed rows together.
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Seeding runs right after creation in the same transaction, so the table and its initial
        ' rows commit together.
        INICIALIZA(trs)
    End Sub
    ''' <summary>
    ''' Adds one permission row. The four key values must form a new combination, because a repeat
    ''' violates SEGURIDAD_PERMISOSPrimaryKey and makes ExecuteNonQuery throw a SqlException.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction,
                             grupo As String,
                             sistema As String,
                             menu As String,
                             modulo As String,
                             ingreso As Boolean,
                             agregar As Boolean,
                             modificar As Boolean,
                             borrar As Boolean,
                             imprimir As Boolean)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_PERMISOS " +
                                              "(GRUPO, SISTEMA, MENU, MODULO, " +
                                              "INGRESO, AGREGAR, MODIFICAR, BORRAR, IMPRIMIR) " +
                                              "VALUES " +
                                              "(@GRUPO, @SISTEMA, @MENU, @MODULO, " +
                                              "@INGRESO, @AGREGAR, @MODIFICAR, @BORRAR, @IMPRIMIR)", trs.Connection, trs)
            ' AddWithValue infers each parameter type from its .NET value: strings become NVARCHAR
            ' and Booleans become BIT, which matches the column types declared in CREATE.
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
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
    ''' <summary>
    ''' Overwrites all five flags of the row matched by the four key columns and never changes the
    ''' key itself. The row count from ExecuteNonQuery is discarded, so an update for a key with no
    ''' row changes nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction,
                             grupo As String,
                             sistema As String,
                             menu As String,
                             modulo As String,
                             ingeso As Boolean,
                             agregar As Boolean,
                             modificar As Boolean,
                             borrar As Boolean,
                             imprimir As Boolean)
        Using cmd As New SqlClient.SqlCommand("UPDATE SEGURIDAD_PERMISOS SET " +
                                              "INGRESO = @INGRESO, AGREGAR = @AGREGAR, MODIFICAR = @MODIFICAR, BORRAR = @BORRAR, IMPRIMIR = @IMPRIMIR " +
                                              "WHERE GRUPO = @GRUPO " +
                                              "AND SISTEMA = @SISTEMA " +
                                              "AND MENU = @MENU " +
                                              "AND MODULO = @MODULO", trs.Connection, trs)
            ' The entry flag comes from the parameter spelled ingeso. SqlClient binds parameters
            ' by name, so the order of these Add calls does not matter.
            cmd.Parameters.AddWithValue("@INGRESO", ingeso)
            cmd.Parameters.AddWithValue("@AGREGAR", agregar)
            cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
            cmd.Parameters.AddWithValue("@BORRAR", borrar)
            cmd.Parameters.AddWithValue("@IMPRIMIR", imprimir)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the single row for the four-part key. A key with no row is a no-op, and nothing is
    ''' removed from any other table.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction,
                             grupo As String,
                             sistema As String,
                             menu As String,
                             modulo As String)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_PERMISOS " +
                                              "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@GRUPO", grupo)
            cmd.Parameters.AddWithValue("@SISTEMA", sistema)
            cmd.Parameters.AddWithValue("@MENU", menu)
            cmd.Parameters.AddWithValue("@MODULO", modulo)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Counts rows for the full primary key, so the count can only be 0 or 1 and the test amounts
    ''' to whether the row is present. It runs on its own connection, outside any caller's
    ''' transaction.
    ''' </summary>
    Public Shared Function EXISTE(grupo As String,
                                  sistema As String,
                                  menu As String,
                                  modulo As String) As Boolean
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS " +
                                                  "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                cmd.Parameters.AddWithValue("@GRUPO", grupo)
                cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                cmd.Parameters.AddWithValue("@MENU", menu)
                cmd.Parameters.AddWithValue("@MODULO", modulo)
                ' COUNT(*) comes back as a boxed Integer, and CInt unboxes it before the
                ' comparison.
                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the AGREGAR flag for one group and module using two queries. For a key with no row,
    ''' EXISTE gives False and the method returns False without running the second query. For a row
    ''' whose AGREGAR is 1, ExecuteScalar returns True and CBool passes that value through.
    ''' </summary>
    Public Shared Function SELECT_AGREGAR(grupo As String,
                                          sistema As String,
                                          menu As String,
                                          modulo As String) As Boolean
        If EXISTE(grupo, sistema, menu, modulo) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT AGREGAR FROM SEGURIDAD_PERMISOS " +
                                                      "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                    cmd.Parameters.AddWithValue("@GRUPO", grupo)
                    cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                    cmd.Parameters.AddWithValue("@MENU", menu)
                    cmd.Parameters.AddWithValue("@MODULO", modulo)
                    ' The result is assigned to the function name instead of being returned. The
                    ' Using blocks then close the connection, and the function exits with this
                    ' value.
                    SELECT_AGREGAR = CBool(cmd.ExecuteScalar)
                End Using
            End Using
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same two-step pattern as SELECT_AGREGAR but reads MODIFICAR, so a missing row
    ''' gives False.
    ''' </summary>
    Public Shared Function SELECT_MODIFICAR(grupo As String,
                                          sistema As String,
                                         menu As String,
                                         modulo As String) As Boolean
        If EXISTE(grupo, sistema, menu, modulo) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT MODIFICAR FROM SEGURIDAD_PERMISOS " +
                                                      "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                    cmd.Parameters.AddWithValue("@GRUPO", grupo)
                    cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                    cmd.Parameters.AddWithValue("@MENU", menu)
                    cmd.Parameters.AddWithValue("@MODULO", modulo)
                    SELECT_MODIFICAR = CBool(cmd.ExecuteScalar)
                End Using
            End Using
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same two-step pattern but reads BORRAR, so a missing row gives False.
    ''' </summary>
    Public Shared Function SELECT_BORRAR(grupo As String,
                                          sistema As String,
                                         menu As String,
                                         modulo As String) As Boolean
        If EXISTE(grupo, sistema, menu, modulo) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT BORRAR FROM SEGURIDAD_PERMISOS " +
                                                      "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                    cmd.Parameters.AddWithValue("@GRUPO", grupo)
                    cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                    cmd.Parameters.AddWithValue("@MENU", menu)
                    cmd.Parameters.AddWithValue("@MODULO", modulo)
                    SELECT_BORRAR = CBool(cmd.ExecuteScalar)
                End Using
            End Using
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same two-step pattern but reads IMPRIMIR, so a missing row gives False.
    ''' </summary>
    Public Shared Function SELECT_IMPRIMIR(grupo As String,
                                          sistema As String,
                                         menu As String,
                                         modulo As String) As Boolean
        If EXISTE(grupo, sistema, menu, modulo) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT IMPRIMIR FROM SEGURIDAD_PERMISOS " +
                                                      "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                    cmd.Parameters.AddWithValue("@GRUPO", grupo)
                    cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                    cmd.Parameters.AddWithValue("@MENU", menu)
                    cmd.Parameters.AddWithValue("@MODULO", modulo)
                    SELECT_IMPRIMIR = CBool(cmd.ExecuteScalar)
                End Using
            End Using
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same two-step pattern but reads INGRESO, so a missing row gives False.
    ''' </summary>
    Public Shared Function SELECT_INGRESO(grupo As String,
                                          sistema As String,
                                         menu As String,
                                         modulo As String) As Boolean
        If EXISTE(grupo, sistema, menu, modulo) Then
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT INGRESO FROM SEGURIDAD_PERMISOS " +
                                                      "WHERE GRUPO = @GRUPO AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO", cnn)
                    cmd.Parameters.AddWithValue("@GRUPO", grupo)
                    cmd.Parameters.AddWithValue("@SISTEMA", sistema)
                    cmd.Parameters.AddWithValue("@MENU", menu)
                    cmd.Parameters.AddWithValue("@MODULO", modulo)
                    SELECT_INGRESO = CBool(cmd.ExecuteScalar)
                End Using
            End Using
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Resets the table to its seed state. It first deletes every row, which drops the permissions
    ''' of every group. It then gives the group SUPERVISORES one row per row of SEGURIDAD_MODULOS,
    ''' copying that row's sistema, menu, modulo and five flags. For example, a module row (S, M, X)
    ''' with ingreso 1, agregar 1, modificar 0, borrar 0 and imprimir 1 becomes SUPERVISORES, S, M,
    ''' X with those same five flags.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
        ' Limpio
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_PERMISOS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Supervisores todo
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SEGURIDAD_MODULOS", trs.Connection)
            ' The adapter builds its SelectCommand without the transaction. SqlClient will not run
            ' a command on a connection with a pending transaction unless the command is enlisted
            ' in it, so this assignment must come before Fill.
            da.SelectCommand.Transaction = trs
            Dim dt As New DataTable
            ' The connection is already open, so Fill leaves it open for the INSERT calls that
            ' follow.
            da.Fill(dt)
            For Each dr As DataRow In dt.Rows
                ' Every INSERT uses the same transaction. The table was just emptied, so a
                ' duplicate key can only come from SEGURIDAD_MODULOS repeating a sistema, menu and
                ' modulo triple, and in that case the second INSERT throws.
                INSERT(trs, "SUPERVISORES", dr("sistema").ToString, dr("menu").ToString, dr("modulo").ToString, CBool(dr("ingreso")), CBool(dr("agregar")), CBool(dr("modificar")), CBool(dr("borrar")), CBool(dr("imprimir")))
            Next
        End Using
    End Sub

End Class
