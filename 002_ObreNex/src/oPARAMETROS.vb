''' <summary>
''' Keeps municipality settings in the PARAMETROS table in SQL Server. CREATE builds the table, and
''' INSERT and UPDATE write three of its five columns using a caller's transaction and its
''' connection. EXISTE and the five SELECT_ functions each open their own connection from
''' CADENA_CONEXION_SQLSERVER; each SELECT_ function reads one column of the first row returned.
''' EXISTE reports whether any row is present, which matters because UPDATE changes nothing on an
''' empty table, so INSERT is the call that creates the row.
''' </summary>
Public Class oPARAMETROS

    ' CREATE TABLE
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        ' The table has no key or constraint and no column is declared NOT NULL, so the schema
        ' itself does not limit PARAMETROS to one row.
        Dim sSQL As String
        sSQL = "CREATE TABLE " & _
         "PARAMETROS (" & _
         "NOMBRE_MUNICIPIO NVARCHAR(30), " & _
         "NOMBRE_LOCALIDAD NVARCHAR(50), " & _
         "NOMBRE_INTENDENTE NVARCHAR(50), " & _
         "DIRECCION_MUNICIPIO1 NVARCHAR(160), " & _
         "DIRECCION_MUNICIPIO2 NVARCHAR(160))"
        ' The command takes both the connection and the transaction, because SqlClient refuses to
        ' run a command on a connection with a pending transaction unless the command is enlisted
        ' in it.
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, _
                             nombre_municipio As String, _
                             direccion_municipio1 As String, _
                             direccion_municipio2 As String)
        ' PARAMETROS
        Dim sSQL As String
        ' NOMBRE_LOCALIDAD and NOMBRE_INTENDENTE are not listed, so a new row gets NULL in them.
        ' The matching SELECT_ functions then report those columns as empty strings.
        sSQL = "INSERT INTO PARAMETROS " & _
       "(NOMBRE_MUNICIPIO, " & _
       "DIRECCION_MUNICIPIO1, DIRECCION_MUNICIPIO2) VALUES " & _
       "(@NOMBRE_MUNICIPIO, @DIRECCION_MUNICIPIO1, @DIRECCION_MUNICIPIO2)"
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            ' An argument of Nothing leaves the parameter without a value, which SqlClient reports
            ' as not supplied, so each argument needs to be a string. An empty string is stored as
            ' it is.
            cmd.Parameters.AddWithValue("@NOMBRE_MUNICIPIO", nombre_municipio)
            cmd.Parameters.AddWithValue("@DIRECCION_MUNICIPIO1", direccion_municipio1)
            cmd.Parameters.AddWithValue("@DIRECCION_MUNICIPIO2", direccion_municipio2)
            cmd.ExecuteNonQuery()

        End Using
    End Sub

    Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, _
                             nombre_municipio As String, _
                            direccion_municipio1 As String, _
                            direccion_municipio2 As String)
        ' PARAMETROS
        Dim sSQL As String
        ' There is no WHERE clause, so every row in PARAMETROS receives the same three values.
        ' NOMBRE_LOCALIDAD and NOMBRE_INTENDENTE keep whatever they held.
        sSQL = "UPDATE PARAMETROS SET " & _
       "NOMBRE_MUNICIPIO = @NOMBRE_MUNICIPIO, DIRECCION_MUNICIPIO1 = @DIRECCION_MUNICIPIO1, DIRECCION_MUNICIPIO2 = @DIRECCION_MUNICIPIO2"
        Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NOMBRE_MUNICIPIO", nombre_municipio)
            cmd.Parameters.AddWithValue("@DIRECCION_MUNICIPIO1", direccion_municipio1)
            cmd.Parameters.AddWithValue("@DIRECCION_MUNICIPIO2", direccion_municipio2)
            cmd.ExecuteNonQuery()

        End Using
    End Sub

    Public Shared Function EXISTE() As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM PARAMETROS", cn)
                ' COUNT(*) comes back boxed in an Object and CLng converts it. Any count above
                ' zero, for example 1 or 2, gives True; 0 gives False.
                If CLng(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using

        End Using
    End Function

    Public Shared Function SELECT_NOMBRE_MUNICIPIO() As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE_MUNICIPIO FROM PARAMETROS", cn)
                ' There is no ORDER BY, so only the first row the reader yields is used.
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    ' A NULL column arrives as DBNull.Value, not Nothing, so it is tested
                    ' explicitly and mapped to an empty string. That is the same result an empty
                    ' table gives.
                    If Not dr(0) Is DBNull.Value Then
                        ' Assigning to the function name sets the return value without leaving the
                        ' function. Execution therefore still reaches dr.Close before the Using
                        ' blocks dispose the command and connection.
                        SELECT_NOMBRE_MUNICIPIO = dr(0).ToString
                    Else
                        SELECT_NOMBRE_MUNICIPIO = ""
                    End If
                Else
                    SELECT_NOMBRE_MUNICIPIO = ""
                End If

                dr.Close()
            End Using

        End Using
    End Function

    ''' <summary>
    ''' Follows the same pattern as SELECT_NOMBRE_MUNICIPIO. INSERT and UPDATE here never write this
    ''' column, so it reads as an empty string unless some other code fills it.
    ''' </summary>
    Public Shared Function SELECT_NOMBRE_LOCALIDAD() As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE_LOCALIDAD FROM PARAMETROS", cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        SELECT_NOMBRE_LOCALIDAD = dr(0).ToString
                    Else
                        SELECT_NOMBRE_LOCALIDAD = ""
                    End If
                Else
                    SELECT_NOMBRE_LOCALIDAD = ""
                End If

                dr.Close()
            End Using

        End Using
    End Function

    ''' <summary>
    ''' Works like SELECT_NOMBRE_LOCALIDAD. This column is also left out of INSERT and UPDATE.
    ''' </summary>
    Public Shared Function SELECT_NOMBRE_INTENDENTE() As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT NOMBRE_INTENDENTE FROM PARAMETROS", cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        SELECT_NOMBRE_INTENDENTE = dr(0).ToString
                    Else
                        SELECT_NOMBRE_INTENDENTE = ""
                    End If
                Else
                    SELECT_NOMBRE_INTENDENTE = ""
                End If

                dr.Close()
            End Using

        End Using
    End Function

    ''' <summary>
    ''' Returns the first address line written by INSERT or UPDATE, or an empty string when the
    ''' value is NULL or the table has no row.
    ''' </summary>
    Public Shared Function SELECT_DIRECCION_MUNICIPIO1() As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT DIRECCION_MUNICIPIO1 FROM PARAMETROS", cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        SELECT_DIRECCION_MUNICIPIO1 = dr(0).ToString
                    Else
                        SELECT_DIRECCION_MUNICIPIO1 = ""
                    End If
                Else
                    SELECT_DIRECCION_MUNICIPIO1 = ""
                End If

                dr.Close()
            End Using

        End Using
    End Function

    ''' <summary>
    ''' Returns the second address line under the same empty-string rules as the first.
    ''' </summary>
    Public Shared Function SELECT_DIRECCION_MUNICIPIO2() As String
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT DIRECCION_MUNICIPIO2 FROM PARAMETROS", cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader

                If dr.Read Then
                    If Not dr(0) Is DBNull.Value Then
                        SELECT_DIRECCION_MUNICIPIO2 = dr(0).ToString
                    Else
                        SELECT_DIRECCION_MUNICIPIO2 = ""
                    End If
                Else
                    SELECT_DIRECCION_MUNICIPIO2 = ""
                End If

                dr.Close()
            End Using

        End Using
    End Function

End Class
