''' <summary>
''' Runs the whole startup through Module1.Main with PARAMETROS emptied, answering each window and
''' message box as it appears. A wrong password is rejected and an empty one lets SUPERVISOR in. The
''' parameters form is then filled because none are stored, and the menu is read and left. The
''' status bar texts are captured inside the menu step before it closes, and the address is read
''' back from oPARAMETROS to prove it was saved. The local configuration is then rebuilt in a
''' temporary folder and restored from the startup path.
''' </summary>
Public Class InicioTests
    Sub New()
        Base.Preparar()
    End Sub

    <Fact>
    Sub Main_pide_el_ingreso_y_los_parametros_abre_el_menu_y_sale()
        Base.Escalar("DELETE FROM PARAMETROS")
        Dim usuario As String = "", municipio As String = "", version As String = ""
        ' Each listed step must match the next window Main opens, so the list mirrors the exact
        ' order of the startup dialogs.
        Ui.Con(Sub() Module1.Main(),
               Ui.Ventana(Of Melrilia_Seguridad_SQLServer.frmLogin)(Sub(f)
                                                                        f.txtUsuario.Text = "SUPERVISOR"
                                                                        f.txtPassword.Text = "equivocada"
                                                                        f.cmdAceptar.PerformClick()
                                                                    End Sub),
               Ui.Mensaje(),
               Ui.Ventana(Of Melrilia_Seguridad_SQLServer.frmLogin)(Sub(f)
                                                                        f.txtPassword.Text = ""
                                                                        f.cmdAceptar.PerformClick()
                                                                    End Sub),
               Ui.Mensaje(),
               Ui.Ventana(Of frmParametros)(Sub(f)
                                                f.txtNombre.Text = "Villa Prueba"
                                                f.txtDireccion_municipio1.Text = "Calle 1"
                                                f.txtDireccion_municipio2.Text = "Provincia"
                                                f.cmdAceptar.PerformClick()
                                            End Sub),
               Ui.Mensaje(),
               Ui.Ventana(Of frmMenu)(Sub(f)
                                          usuario = f.UsuarioToolStripStatusLabel.Text
                                          municipio = f.EmpresaToolStripStatusLabel.Text
                                          version = f.VersionBaseDatosToolStripStatusLabel3.Text
                                          f.SalirToolStripMenuItem.PerformClick()
                                      End Sub))
        ' Mensajes holds message texts in the order shown; the message after saving the parameters
        ' is not checked.
        Assert.Contains("incorrect", Ui.Mensajes(0))
        Assert.Equal("Configure la repartición.", Ui.Mensajes(1))
        Assert.Equal("SUPERVISOR", usuario)
        Assert.Equal("Villa Prueba", municipio)
        Assert.Equal("VER: 001001", version)
        Assert.Equal("Calle 1", oPARAMETROS.SELECT_DIRECCION_MUNICIPIO1())

        ' A configuration made from the template holds the proxy settings too.
        mDATOS.PATH_ARCHIVOS_DE_PROGRAMA = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' A fresh, randomly named folder holds no configuration, so Inicio has to build one there
        ' before the proxy values are read.
        oConfiguracionLocal.Inicio()
        Assert.Equal({"", "", ""}, {oConfiguracionLocal.PROXY_URI, oConfiguracionLocal.PROXY_USER, oConfiguracionLocal.PROXY_PASSWORD})
        ' The path lives in shared module state, so it is reset and Inicio run again for the tests
        ' that follow.
        mDATOS.PATH_ARCHIVOS_DE_PROGRAMA = Application.StartupPath
        oConfiguracionLocal.Inicio()
    End Sub
End Class
