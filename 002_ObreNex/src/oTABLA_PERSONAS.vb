''' <summary>
''' Manages TABLA_PERSONAS, where each person has a NUMERO key, names, a document type and number,
''' birth date, sex, nationality, address and notes. CREATE, INSERT, UPDATE and DELETE take the
''' caller's transaction. EXISTE and the SELECT_ functions open a fresh connection for each call and
''' read outside that transaction. INSERT assigns NUMERO as one past the current highest and returns
''' it. The other methods identify a person by that NUMERO, except SELECT_NUMERO, which finds it
''' from a document type and number. oCOMPROBANTES links to these rows through NUMERO_PERSONA.
''' </summary>
Public Class oTABLA_PERSONAS
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' Document type and sex are TINYINT columns that hold the numeric values of the mTIPOS
        ' enums passed to INSERT and UPDATE. FECHA_NACIMIENTO is a DATE column, so any time of day
        ' passed in is not kept.
        Dim sql As String = "CREATE TABLE TABLA_PERSONAS (" &
                           "NUMERO INTEGER NOT NULL, " &
                           "APELLIDO NVARCHAR(30), " &
                           "NOMBRE NVARCHAR(60), " &
                           "TIPO_DOCUMENTO TINYINT, " &
                           "NUMERO_DOCUMENTO NVARCHAR(15), " &
                           "FECHA_NACIMIENTO DATE, " &
                           "TIPO_SEXO TINYINT, " &
                           "NACIONALIDAD NVARCHAR(50), " &
                           "DIRECCION NVARCHAR(50), " &
                           "OBSERVACIONES NVARCHAR(255), " &
                           "F_ALTA DATETIME, " &
                           "F_MODI DATETIME, " &
                           "USUARIO NVARCHAR(30), " &
                           "CONSTRAINT PK_TABLA_PERSONAS PRIMARY KEY (NUMERO))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Returns the NUMERO given to the new person. A fecha_nacimiento of Nothing is stored as NULL,
    ''' here and in UPDATE.
    ''' </summary>
    Public Shared Function INSERT(ByVal trs As SqlClient.SqlTransaction, apellido As String, nombre As String,
                          tipo_documento As mTIPOS.TiposDocumentoENUM, numero_documento As String, fecha_nacimiento As Date,
                          tipo_sexo As mTIPOS.TiposSexoENUM, nacionalidad As String, direccion As String, observaciones As String) As Integer
        Dim numero As Integer
        ' The result of dr.Read is not checked because MAX always returns exactly one row. On an
        ' empty table that row is NULL and numbering starts at 1; otherwise a highest NUMERO of 15
        ' gives 16. Reading MAX on the same transaction as the INSERT keeps both steps in one unit
        ' of work.
        Using cmd As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM TABLA_PERSONAS", trs.Connection, trs)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            dr.Read()
            If Not IsDBNull(dr(0)) Then
                numero = CInt(dr(0)) + 1
            Else
                numero = 1
            End If
            ' Closed before the INSERT because, by default, the connection cannot run a second
            ' command while a reader is open on it.
            dr.Close()
        End Using
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TABLA_PERSONAS (NUMERO, APELLIDO, NOMBRE, " &
                                              "TIPO_DOCUMENTO, " &
                                              "NUMERO_DOCUMENTO, " &
                                              "FECHA_NACIMIENTO, " &
                                              "TIPO_SEXO, " &
                                              "NACIONALIDAD, " &
                                              "DIRECCION, " &
                                              "OBSERVACIONES, " &
                                              "F_ALTA, USUARIO) " &
                                              "VALUES (@NUMERO, @APELLIDO, @NOMBRE, " &
                                              "@TIPO_DOCUMENTO, " &
                                              "@NUMERO_DOCUMENTO, " &
                                              "@FECHA_NACIMIENTO, " &
                                              "@TIPO_SEXO, " &
                                              "@NACIONALIDAD, " &
                                              "@DIRECCION, " &
                                              "@OBSERVACIONES, " &
                                              "@F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@APELLIDO", apellido)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            ' The enum value is sent as its number, which goes into the TINYINT column.
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            ' A Date cannot hold Nothing, so this compares against the default value, 01/01/0001
            ' 00:00:00. CObj gives both branches of If the type Object, since DBNull.Value and a
            ' Date share no other type.
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", If(fecha_nacimiento = Nothing, DBNull.Value, CObj(fecha_nacimiento)))
            cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
            cmd.Parameters.AddWithValue("@NACIONALIDAD", nacionalidad)
            cmd.Parameters.AddWithValue("@DIRECCION", direccion)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_ALTA", Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
        Return numero

    End Function
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, numero As Integer, apellido As String, nombre As String,
                          tipo_documento As mTIPOS.TiposDocumentoENUM, numero_documento As String, fecha_nacimiento As Date,
                          tipo_sexo As mTIPOS.TiposSexoENUM, nacionalidad As String, direccion As String, observaciones As String)
        ' NUMERO appears in SET with the same value as in WHERE, so the key never changes, and
        ' F_ALTA stays as INSERT wrote it. An unknown NUMERO matches no row, and the call
        ' completes without changes.
        Using cmd As New SqlClient.SqlCommand("UPDATE TABLA_PERSONAS SET " &
                                              "NUMERO = @NUMERO, " &
                                              "APELLIDO = @APELLIDO, " &
                                              "NOMBRE = @NOMBRE, " &
                                              "TIPO_DOCUMENTO = @TIPO_DOCUMENTO, " &
                                              "NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO, " &
                                              "FECHA_NACIMIENTO = @FECHA_NACIMIENTO, " &
                                              "TIPO_SEXO = @TIPO_SEXO, " &
                                              "NACIONALIDAD = @NACIONALIDAD, " &
                                              "DIRECCION = @DIRECCION, " &
                                              "OBSERVACIONES = @OBSERVACIONES, " &
                                              "F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                              "WHERE NUMERO = @NUMERO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@APELLIDO", apellido)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
            cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
            ' Because of this test, an UPDATE that passes the default Date erases a stored birth
            ' date rather than keeping it.
            cmd.Parameters.AddWithValue("@FECHA_NACIMIENTO", If(fecha_nacimiento = Nothing, DBNull.Value, CObj(fecha_nacimiento)))
            cmd.Parameters.AddWithValue("@TIPO_SEXO", tipo_sexo)
            cmd.Parameters.AddWithValue("@NACIONALIDAD", nacionalidad)
            cmd.Parameters.AddWithValue("@DIRECCION", direccion)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_MODI", Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, numero As Integer)
        ' Only TABLA_PERSONAS is touched. A comprobante that still points at this NUMERO keeps
        ' showing through the LEFT JOIN in oCOMPROBANTES.SQL, with NUMERO_DOCUMENTO as NULL.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TABLA_PERSONAS WHERE NUMERO = @NUMERO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    Public Shared Function EXISTE(ByVal numero As Integer) As Boolean
        ' Reads on a new connection, outside any transaction the caller has open. Because NUMERO
        ' is the key, the count stays at 0 or 1.
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM TABLA_PERSONAS WHERE NUMERO = @NUMERO", cn)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                If CLng(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using
    End Function
    Public Shared Function SELECT_MAX_NUMERO() As Integer
        Dim numero As Integer
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Returns 0 for an empty table, where MAX gives one NULL row; INSERT applies the same
            ' rule and adds one.
            Using cmd As New SqlClient.SqlCommand("SELECT MAX(NUMERO) FROM TABLA_PERSONAS", cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                dr.Read()
                If Not IsDBNull(dr(0)) Then
                    numero = dr(0)
                Else
                    numero = 0
                End If
                dr.Close()
            End Using
        End Using
        Return numero
    End Function
    Public Shared Function SELECT_NUMERO(ByVal tipo_documento As mTIPOS.TiposDocumentoENUM, numero_documento As String) As Integer
        Dim numero As Integer
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Nothing in CREATE makes the document pair unique, so when several persons share it,
            ' the first row the server returns wins. No match returns 0, which INSERT never
            ' assigns because its numbering starts at 1.
            Using cmd As New SqlClient.SqlCommand("SELECT NUMERO FROM TABLA_PERSONAS " &
                                                  "WHERE TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO", cn)
                cmd.Parameters.AddWithValue("@TIPO_DOCUMENTO", tipo_documento)
                cmd.Parameters.AddWithValue("@NUMERO_DOCUMENTO", numero_documento)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    numero = dr.Item(0)
                Else
                    numero = 0
                End If
                dr.Close()
            End Using

        End Using
        Return numero
    End Function
    Public Shared Function SELECT_NOMBRE(ByVal numero As Integer) As String
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Builds "APELLIDO, NOMBRE", so X and Y give "X, Y". If either column is NULL, the
            ' concatenation is NULL and DBNull becomes an empty string. The NUMERO must exist:
            ' with no row, ExecuteScalar returns Nothing and ToString then throws.
            Using cmd As New SqlClient.SqlCommand("SELECT APELLIDO + ', ' + NOMBRE AS NOMBRE FROM TABLA_PERSONAS WHERE NUMERO = @NUMERO", cn)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function
    Public Shared Function SELECT_NUMERO_DOCUMENTO(ByVal numero As Integer) As String
        Using cn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            ' Returns the document number as text, or an empty string when it is NULL; as in
            ' SELECT_NOMBRE, the NUMERO must exist. The NOMBRE alias has no effect, because
            ' ExecuteScalar reads only the first column.
            Using cmd As New SqlClient.SqlCommand("SELECT NUMERO_DOCUMENTO AS NOMBRE FROM TABLA_PERSONAS WHERE NUMERO = @NUMERO", cn)
                cmd.Parameters.AddWithValue("@NUMERO", numero)
                Return cmd.ExecuteScalar.ToString
            End Using
        End Using
    End Function

End Class
