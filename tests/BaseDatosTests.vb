''' <summary>
''' Covers creating, locating and upgrading the database through the program's own forms and
''' routines, on the server Base.Preparar configures. Tests that need another database first set
''' mDATOS.NOMBRE_BASE_DATOS, which the connection string reads. They restore the main name in
''' Finally so that later tests keep using it.
''' </summary>
Public Class BaseDatosTests
    Sub New()
        Base.Preparar()
    End Sub

    <Fact>
    Sub Crear_base_nueva_crea_y_siembra_las_tablas_y_la_rechaza_si_ya_existe()
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "as-nueva")
        mDATOS.NOMBRE_BASE_DATOS = "AS_NUEVA"
        Try
            ' An empty folder is refused before anything is created. It shows one message, and
            ' Crear returns the form's cancelado as True.
            Assert.True(Base.Crear("", Ui.Mensaje()))
            Assert.Contains("carpeta", Ui.Mensajes(0))

            ' With a folder given, Yes answers the confirmation and the second message of this run
            ' reports the creation.
            Assert.False(Base.Crear(carpeta, Ui.Mensaje(DialogResult.Yes), Ui.Mensaje()))
            Assert.Contains("creada", Ui.Mensajes(1))
            Assert.True(mDATA_BASE.EXISTE_DATABASE(Base.SERVIDOR, Base.INSTANCIA, Base.LOGIN, "", "AS_NUEVA"))
            Assert.Equal(oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.SELECT_VERSION())
            Assert.Equal("SUPERVISOR", oSEGURIDAD_USUARIOS.SELECT_NOMBRE("SUPERVISOR"))
            Assert.True(oSEGURIDAD_USUARIOS_GRUPOS.EXISTE("SUPERVISOR", "SUPERVISORES"))
            Assert.Equal("DNI", oTIPOS_DOCUMENTO.SELECT_TIPOS_DOCUMENTO_DESCRIPCION(mTIPOS.TiposDocumentoENUM.DNI))
            ' These tables are created empty, while the rows checked above are seeded.
            For Each tabla In {"PARAMETROS", "TABLA_PERSONAS", "TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA", "TABLA_RUBROS", "COMPROBANTES", "VERSION_HISTORIAL"}
                Assert.Equal(0, CInt(Base.Escalar("SELECT COUNT(*) FROM " & tabla)))
            Next

            ' Creating the same name again is refused with a single message and counts as
            ' cancelled.
            Assert.True(Base.Crear(carpeta, Ui.Mensaje()))
            Assert.Contains("ya fue creada", Ui.Mensajes(0))
        Finally
            mDATOS.NOMBRE_BASE_DATOS = "AS"
        End Try
    End Sub

    <Fact>
    Sub Buscar_base_con_servidor_equivocado_muestra_el_error_y_no_graba()
        Dim servidor_tras_el_error As String = ""
        Using f As New frmBase_datos_buscar
            Ui.Con(Sub() f.ShowDialog(),
                   Ui.Ventana(Of frmBase_datos_buscar)(Sub(v)
                                                           ' The reserved .invalid domain never resolves, so
                                                           ' the connection attempt fails.
                                                           v.txtServidor.Text = "servidor-inexistente.invalid"
                                                           v.cmdAplicar.PerformClick()
                                                       End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmBase_datos_buscar)(Sub(v)
                                                           ' Read after the failure message. The configuration
                                                           ' still holds the server Base.Preparar saved, so a
                                                           ' failed apply saves nothing.
                                                           servidor_tras_el_error = oConfiguracionLocal.SERVIDOR_SQLSERVER
                                                           v.txtServidor.Text = Base.SERVIDOR
                                                           v.txtInstancia.Text = Base.INSTANCIA
                                                           v.txtLogin_name_sqlserver.Text = Base.LOGIN
                                                           v.cmdAplicar.PerformClick()
                                                       End Sub),
                   Ui.Mensaje())
            Assert.Contains("Fallo al intentar conexión", Ui.Mensajes(0))
            Assert.Equal(Base.SERVIDOR, servidor_tras_el_error)
            Assert.Contains("establecida", Ui.Mensajes(1))
            ' A successful apply leaves cancelado False.
            Assert.False(f.cancelado)
        End Using
        ' Read after the form is disposed: the instance typed in was saved to the local
        ' configuration.
        Assert.Equal(Base.INSTANCIA, oConfiguracionLocal.INSTANCIA_SQLSERVER)
    End Sub

    <Fact>
    Sub Actualizar_una_base_anterior_a_1000_la_lleva_a_1001_pasando_por_1000()
        mDATOS.NOMBRE_BASE_DATOS = "AS_VIEJA"
        Try
            ' Builds a database shaped like an older one: a few tables and the version set to
            ' mVERSION's base value. It also gets a PARAMETROS table with only the older columns
            ' and one row. Everything is committed in one transaction.
            mDATA_BASE.CREATE_DATABASE(Base.SERVIDOR, Base.INSTANCIA, IO.Path.GetTempPath(), "AS_VIEJA", Base.LOGIN, "")
            Using cnn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER())
                cnn.Open()
                Dim trs = cnn.BeginTransaction
                oTIPOS_SEXO.CREATE(trs)
                oTABLA_PERSONAS.CREATE(trs)
                oCOMPROBANTES.CREATE(trs)
                oVERSION.CREATE_VERSION(trs)
                oVERSION.CREATE_VERSION_HISTORIAL(trs)
                oVERSION.UPDATE_VERSION(trs, mVERSION.CONST_VERSION_BASE, mVERSION.CONST_FECHA_VERSION_BASE)
                Using cmd As New SqlClient.SqlCommand("CREATE TABLE PARAMETROS (NOMBRE_MUNICIPIO NVARCHAR(30), NOMBRE_LOCALIDAD NVARCHAR(50), NOMBRE_INTENDENTE NVARCHAR(50))", cnn, trs)
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "INSERT INTO PARAMETROS (NOMBRE_MUNICIPIO) VALUES ('VILLA')"
                    cmd.ExecuteNonQuery()
                End Using
                trs.Commit()
            End Using

            ' Yes answers the upgrade's confirmation question.
            Ui.Con(Sub() VERSION.ACTUALIZA_BASE_DATOS(), Ui.Mensaje(DialogResult.Yes))

            Assert.Equal(1001, oVERSION.SELECT_VERSION())
            ' Each upgrade step adds its own history row, so both must be present.
            Assert.Equal(2, CInt(Base.Escalar("SELECT COUNT(*) FROM VERSION_HISTORIAL WHERE NUMERO IN (1000, 1001)")))
            Assert.NotEqual(0, CInt(Base.Escalar("SELECT COUNT(*) FROM AS_TABLAS")))
            ' The table lacked this column before, so the upgrade both added it and filled the
            ' existing row.
            Assert.Equal("PROVINCIA DE EJEMPLO", oPARAMETROS.SELECT_DIRECCION_MUNICIPIO2())
        Finally
            mDATOS.NOMBRE_BASE_DATOS = "AS"
        End Try
    End Sub
End Class
