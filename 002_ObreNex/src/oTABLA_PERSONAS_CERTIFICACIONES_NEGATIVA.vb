''' <summary>
''' Negative certifications of a beneficiary, one per person (NUMERO of TABLA_PERSONAS) and date.
''' </summary>
Public Class oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA
    ''' <summary>
    ''' This is the base SELECT, and callers append their own WHERE, as the certification form does
    ''' with NUMERO and FECHA.
    ''' </summary>
    Public Shared SQL As String = "SELECT * FROM TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA"
    ''' <summary>
    ''' Creates the table inside the caller's transaction, on that transaction's connection, so it
    ''' commits or rolls back with the rest of the schema work.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
        ' The key on NUMERO and FECHA allows one certification per person and date, and a second
        ' insert of the same pair fails with a key violation. FECHA is DATETIME, so two values on
        ' the same day but with different times are different keys.
        Dim sql As String = "CREATE TABLE TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA (
                           NUMERO INT NOT NULL,
                           FECHA DATETIME NOT NULL,
                           OBSERVACIONES NVARCHAR(255),
                           F_ALTA DATETIME,
                           F_MODI DATETIME,
                           USUARIO NVARCHAR(30),
                           CONSTRAINT PK_TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA PRIMARY KEY (NUMERO, FECHA))"
        Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' F_ALTA comes from the clock and USUARIO from mDATOS.USUARIO, not from the caller. F_MODI
    ''' stays null until UPDATE sets it.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, numero As Integer, fecha As DateTime, observaciones As String)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA " +
                                              "(NUMERO, FECHA, OBSERVACIONES, F_ALTA, USUARIO) " +
                                              "VALUES " +
                                              "(@NUMERO, @FECHA, @OBSERVACIONES, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Only OBSERVACIONES, F_MODI and USUARIO change: NUMERO and FECHA only select the row, and
    ''' F_ALTA is kept. When no row matches, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, numero As Integer, fecha As DateTime, observaciones As String)
        Using cmd As New SqlClient.SqlCommand("UPDATE TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA SET " +
                                              "OBSERVACIONES = @OBSERVACIONES, " +
                                              "F_MODI = @F_MODI, " +
                                              "USUARIO = @USUARIO " +
                                              "WHERE NUMERO = @NUMERO AND FECHA = @FECHA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.Parameters.AddWithValue("@OBSERVACIONES", observaciones)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes at most one row, since the two columns form the key. It runs in the caller's
    ''' transaction, which the caller must still commit.
    ''' </summary>
    Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, numero As Integer, fecha As DateTime)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA " +
                                              "WHERE NUMERO = @NUMERO AND FECHA = @FECHA", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NUMERO", numero)
            cmd.Parameters.AddWithValue("@FECHA", fecha)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
