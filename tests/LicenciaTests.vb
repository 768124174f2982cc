Imports Melrilia_Driver_HARDKey_AS

''' <summary>
''' Main switches the licence check off; its parts stay in force: no key is found, and the licence
''' server, pointed at this machine, never renews.
''' </summary>
Public Class LicenciaTests
    Sub New()
        Base.Preparar()
    End Sub

    <Fact>
    Sub Sin_llave_ni_servidor_de_licencias_nada_habilita_el_uso()
        ' Kept to show that applying LOCAL and then cancelling leaves the stored connection as it
        ' was.
        Dim conexion As String = oConfiguracionLocal.HARDKEY_CONEXION
        Using f As New frmConfiguracionHARDKey
            Ui.Con(Sub() f.ShowDialog(),
                   Ui.Ventana(Of frmConfiguracionHARDKey)(Sub(v)
                                                              v.RadioButtonLOCAL.Checked = True
                                                              ' Aplicar is pressed before Cancelar, yet the form
                                                              ' still reports cancelado.
                                                              v.cmdAplicar.PerformClick()
                                                              v.cmdCancelar.PerformClick()
                                                          End Sub))
            Assert.True(f.cancelado)
        End Using
        Assert.Equal(conexion, oConfiguracionLocal.HARDKEY_CONEXION)
        ' With no key present, the expiry date comes back as Nothing and the driver leaves an
        ' error message.
        Assert.Equal(Nothing, DriverHardKeyAC.FechaVencimientoLicenciaUsoHARDKey())
        Assert.NotEqual("", DriverHardKeyAC.mensaje_error)

        ' Yesterday's date is handed in as the expired date before the dialog opens.
        Using f As New frmHabilitacionLicenciaUso With {.parametro_fecha_vencida = Date.Today.AddDays(-1)}
            Ui.Con(Sub() f.ShowDialog(),
                   Ui.Ventana(Of frmHabilitacionLicenciaUso)(Sub(v) v.cmdRemoto.PerformClick()),
                   Ui.Ventana(Of frmHabilitacionLicenciausoRemota)(Sub(v)
                                                                       v.txtNumero.Text = "20111111112"
                                                                       v.cmdConectar.PerformClick()
                                                                   End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmHabilitacionLicenciausoRemota)(Sub(v) v.cmdCancelar.PerformClick()),
                   Ui.Ventana(Of frmHabilitacionLicenciaUso)(Sub(v) v.cmdCancelar.PerformClick()))
            ' Cancelling the remote form and then this one leaves cancelado True.
            Assert.True(f.cancelado)
        End Using
        ' The failed connection is the only message box in this script, so it sits at index 0.
        Assert.Contains("servidor de licencias", Ui.Mensajes(0))
    End Sub
End Class
