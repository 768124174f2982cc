''' <summary>
''' Upgrades the database to version 1000 inside one transaction on the caller's open connection. It
''' adds two foreign keys without checking existing rows and then disables them. It creates and
''' initialises the AS_TABLAS structures, writes the new version number and a history entry, and
''' commits. If any command throws, Commit is skipped and none of the changes are committed here.
''' </summary>
Public Class oVERSION1000

    ''' <summary>
    ''' Shared field that is set on each ACTUALIZAR call. The private helpers receive the
    ''' transaction as a parameter instead of reading this field.
    ''' </summary>
    Private Shared trs As SqlClient.SqlTransaction

    Private Shared numero_version As Integer = 1000
    ''' <summary>
    ''' The same date goes into both the version record and the history entry.
    ''' </summary>
    Private Shared fecha_version As New Date(2024, 5, 15)
    Private Shared comentarios As String = ""

    Public Shared Sub ACTUALIZAR(cnn As SqlClient.SqlConnection)

        trs = cnn.BeginTransaction

        ' Each helper runs its commands on trs.Connection with trs, so all of them belong to the
        ' one transaction.
        COMPROBANTES(trs)
        TABLA_PERSONAS(trs)
        AS_TABLAS(trs)

        ' Written only after every schema step succeeds, within the same transaction, so the
        ' stored number and the schema change together.
        ObreNex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
        ObreNex.oVERSION.INSERT_HISTORIAL_VERSION(trs, numero_version, Application.ProductVersion, fecha_version, comentarios)

        trs.Commit()

    End Sub

    Private Shared Sub AS_TABLAS(trs As System.Data.SqlClient.SqlTransaction)

        ObreNex.oAS_TABLAS.CREATE(trs)

        ObreNex.oAS_TABLAS.INICIALIZA(trs)

    End Sub

    Private Shared Sub COMPROBANTES(trs As System.Data.SqlClient.SqlTransaction)

        ' WITH NOCHECK lets the key be added even when existing COMPROBANTES rows point to missing
        ' persons.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE COMPROBANTES  " & _
                                              "WITH NOCHECK ADD CONSTRAINT FK_COMPROBANTES_TABLA_PERSONAS " & _
                                              "FOREIGN KEY(NUMERO_PERSONA) " & _
                                              "REFERENCES TABLA_PERSONAS (NUMERO) NOT FOR REPLICATION", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' Then disables the constraint, so later inserts and updates are not checked against
        ' TABLA_PERSONAS either.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE COMPROBANTES " & _
                                              "NOCHECK CONSTRAINT FK_COMPROBANTES_TABLA_PERSONAS", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Private Shared Sub TABLA_PERSONAS(trs As System.Data.SqlClient.SqlTransaction)

        ' Same pattern as COMPROBANTES: added without validating current rows, then disabled.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_PERSONAS  " & _
                                              "WITH NOCHECK ADD CONSTRAINT FK_TABLA_PERSONAS_TIPO_SEXO " & _
                                              "FOREIGN KEY(TIPO_SEXO) " & _
                                              "REFERENCES TIPOS_SEXO(TIPO) NOT FOR REPLICATION", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_PERSONAS " & _
                                              "NOCHECK CONSTRAINT FK_TABLA_PERSONAS_TIPO_SEXO", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

End Class
