Imports System.Data.SqlClient

Public Class mDATOSTests
    <Fact>
    Sub La_cadena_de_conexion_nombra_servidor_instancia_base_y_usuario()
        ' The connection settings are shared module state, so they are saved here and restored in
        ' Finally, keeping other tests from seeing the values set below.
        Dim anterior As String() = {mDATOS.SERVIDOR_SQLSERVER, mDATOS.INSTANCIA_SQLSERVER, mDATOS.LOGIN_NAME_SQLSERVER, mDATOS.PASSWORD_SQLSERVER}
        Try
            mDATOS.ParametrosConexionBaseDatos("srv", "SQLExpress", "sa", "secreto")
            Dim cadena As New SqlConnectionStringBuilder(mDATOS.CADENA_CONEXION_SQLSERVER(240000))
            Assert.Equal("srv\SQLExpress", cadena.DataSource)
            Assert.Equal("AS", cadena.InitialCatalog)
            Assert.Equal("sa", cadena.UserID)
            Assert.Equal("secreto", cadena.Password)
            Assert.Equal(240000, cadena.ConnectTimeout)
            ' A timeout of Integer.MinValue must leave the builder's default connect timeout
            ' rather than put that value into the string.
            Assert.Equal(New SqlConnectionStringBuilder().ConnectTimeout, New SqlConnectionStringBuilder(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue)).ConnectTimeout)

            ' With an empty instance the data source must be the server name alone, with no
            ' backslash.
            mDATOS.ParametrosConexionBaseDatos("srv", "", "sa", "secreto")
            Assert.Equal("srv", New SqlConnectionStringBuilder(mDATOS.CADENA_CONEXION_SQLSERVER()).DataSource)
        Finally
            mDATOS.ParametrosConexionBaseDatos(anterior(0), anterior(1), anterior(2), anterior(3))
        End Try
    End Sub
End Class
