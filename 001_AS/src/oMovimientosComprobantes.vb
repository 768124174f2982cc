Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class oMovimientosComprobantes

    ''' <summary>
    ''' Builds the crComprobantesSolicitud report for one record, pointing its first data source at
    ''' the configured SQL Server and filling the header parameters; the caller displays or prints
    ''' the returned object.
    ''' </summary>
    Public Shared Function ReporteSolicitud(ByVal registro As Integer) As crComprobantesSolicitud
        Dim crR As New crComprobantesSolicitud

        ' False turns off integrated security, so the server is reached with the login and
        ' password passed to SetLogon.
        crR.DataSourceConnections.Item(0).SetConnection(ObreNex.mDATOS.SERVIDOR_INSTANCIA_SQLSERVER, _
                                                        ObreNex.mDATOS.NOMBRE_BASE_DATOS, False)
        crR.DataSourceConnections.Item(0).SetLogon(ObreNex.mDATOS.LOGIN_NAME_SQLSERVER, _
                                                   ObreNex.mDATOS.PASSWORD_SQLSERVER)
        ' Runs after the connection and logon are set, so the report is checked against the
        ' configured server and database rather than the one it was designed with.
        crR.VerifyDatabase()

        crR.SetParameterValue("REGISTRO", registro)

        ' Each of these values comes from a separate oPARAMETROS call made every time the report
        ' is built; the parameter names must match the report's own parameter names exactly.
        crR.SetParameterValue("NOMBRE_MUNICIPIO", ObreNex.oPARAMETROS.SELECT_NOMBRE_MUNICIPIO())
        crR.SetParameterValue("NOMBRE_LOCALIDAD", ObreNex.oPARAMETROS.SELECT_NOMBRE_LOCALIDAD())

        crR.SetParameterValue("NOMBRE_INTENDENTE", ObreNex.oPARAMETROS.SELECT_NOMBRE_INTENDENTE())

        crR.SetParameterValue("DIRECCION_MUNICIPIO1", ObreNex.oPARAMETROS.SELECT_DIRECCION_MUNICIPIO1())
        crR.SetParameterValue("DIRECCION_MUNICIPIO2", ObreNex.oPARAMETROS.SELECT_DIRECCION_MUNICIPIO2())


        ' The logo is read from a fixed absolute path on the local machine.
        crR.SetParameterValue("LOGO", "C:\Fenix Accion Social (AS)\logo.jpg")

        Return crR
    End Function

    ''' <summary>
    ''' Same connection and parameter steps as ReporteSolicitud, applied to the
    ''' crComprobantesRecibido report.
    ''' </summary>
    Public Shared Function ReporteRecibido(ByVal registro As Integer) As crComprobantesRecibido
        Dim crR As New crComprobantesRecibido

        crR.DataSourceConnections.Item(0).SetConnection(ObreNex.mDATOS.SERVIDOR_INSTANCIA_SQLSERVER, _
                                                        ObreNex.mDATOS.NOMBRE_BASE_DATOS, False)
        crR.DataSourceConnections.Item(0).SetLogon(ObreNex.mDATOS.LOGIN_NAME_SQLSERVER, _
                                                   ObreNex.mDATOS.PASSWORD_SQLSERVER)
        crR.VerifyDatabase()

        crR.SetParameterValue("REGISTRO", registro)

        crR.SetParameterValue("NOMBRE_MUNICIPIO", ObreNex.oPARAMETROS.SELECT_NOMBRE_MUNICIPIO())
        crR.SetParameterValue("NOMBRE_LOCALIDAD", ObreNex.oPARAMETROS.SELECT_NOMBRE_LOCALIDAD())

        crR.SetParameterValue("NOMBRE_INTENDENTE", ObreNex.oPARAMETROS.SELECT_NOMBRE_INTENDENTE())

        crR.SetParameterValue("DIRECCION_MUNICIPIO1", ObreNex.oPARAMETROS.SELECT_DIRECCION_MUNICIPIO1())
        crR.SetParameterValue("DIRECCION_MUNICIPIO2", ObreNex.oPARAMETROS.SELECT_DIRECCION_MUNICIPIO2())

        crR.SetParameterValue("LOGO", "C:\Fenix Accion Social (AS)\logo.jpg")
        Return crR
    End Function

End Class
