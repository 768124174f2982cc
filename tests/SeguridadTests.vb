Imports Melrilia_Encripta_Lib
Imports Melrilia_Seguridad_SQLServer

Public Class SeguridadTests
    Sub New()
        Base.Preparar()
    End Sub

    ''' <summary>
    ''' Inserts and commits a user whose stored password is the DES cipher text of the given one
    ''' under KeyDES, then runs the test. In Finally it resets the current user to SUPERVISOR and
    ''' deletes the user, so the name can be inserted again and later tests run as SUPERVISOR even
    ''' when an assertion fails.
    ''' </summary>
    Private Shared Sub ConUsuario(usuario As String, password As String, prueba As Action)
        Base.EnTransaccion(Sub(trs) oSEGURIDAD_USUARIOS.INSERT(trs, usuario, EncriptaDES(password, KeyDES, KeyDES), usuario, False))
        Try
            prueba()
        Finally
            mDATOS.USUARIO = "SUPERVISOR"
            Base.EnTransaccion(Sub(trs) oSEGURIDAD_USUARIOS.DELETE(trs, usuario))
        End Try
    End Sub

    ''' <summary>
    ''' Builds a step that types a user and password into frmLogin and presses Aceptar.
    ''' </summary>
    Private Shared Function Ingreso(usuario As String, password As String) As Ui.Paso
        Return Ui.Ventana(Of frmLogin)(Sub(f)
                                           f.txtUsuario.Text = usuario
                                           f.txtPassword.Text = password
                                           f.cmdAceptar.PerformClick()
                                       End Sub)
    End Function

    <Fact>
    Sub Ingresar_desde_el_menu_rechaza_una_contraseña_equivocada_y_muestra_al_usuario()
        ConUsuario("OPERADOR", "clave", Sub()
                                            Dim barra As String = ""
                                            Using menu As New frmMenu
                                                Ui.Con(Sub() menu.ShowDialog(),
                                                       Ui.Ventana(Of frmMenu)(Sub(f) f.LoginToolStripMenuItem.PerformClick()),
                                                       Ingreso("OPERADOR", "otra"),
                                                       Ui.Mensaje(),
                                                       Ingreso("operador", "clave"),
                                                       Ui.Ventana(Of frmMenu)(Sub(f)
                                                                                  ' The name was typed in lower case, yet the status
                                                                                  ' bar shows OPERADOR.
                                                                                  barra = f.UsuarioToolStripStatusLabel.Text
                                                                                  ' Opening login again and cancelling must leave
                                                                                  ' OPERADOR as the current user.
                                                                                  f.LoginToolStripMenuItem.PerformClick()
                                                                              End Sub),
                                                       Ui.Ventana(Of frmLogin)(Sub(f) f.cmdCancelar.PerformClick()),
                                                       Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
                                            End Using
                                            Assert.Equal("Usuario o contraseña incorrectos.", Ui.Mensajes(0))
                                            Assert.Equal("OPERADOR", barra)
                                            Assert.Equal("OPERADOR", mDATOS.USUARIO)
                                        End Sub)
    End Sub

    <Fact>
    Sub Cambiar_la_contraseña_pide_la_actual_y_dos_nuevas_iguales()
        ConUsuario("CAMBIANTE", "vieja", Sub()
                                             ' Makes CAMBIANTE the current user, whose password
                                             ' the menu option changes.
                                             mDATOS.USUARIO = "CAMBIANTE"
                                             Using menu As New frmMenu
                                                 Ui.Con(Sub() menu.ShowDialog(),
                                                        Ui.Ventana(Of frmMenu)(Sub(f) f.CambiarContraseñaToolStripMenuItem.PerformClick()),
                                                        Cambiar("otra", "nueva", "nueva"), Ui.Mensaje(),
                                                        Cambiar("vieja", "nueva", "nuevo"), Ui.Mensaje(),
                                                        Cambiar("vieja", "nueva", "nueva"), Ui.Mensaje(),
                                                        Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
                                             End Using
                                             ' Message 0 is the wrong current password and 1 is
                                             ' the mismatched confirmation; the third attempt
                                             ' succeeds and its message is not checked.
                                             Assert.Contains("actual es incorrecta", Ui.Mensajes(0))
                                             Assert.Contains("no coinciden", Ui.Mensajes(1))
                                             ' After the change, oSeguridad.Login rejects the old
                                             ' password with a message, accepts the new one and
                                             ' returns True.
                                             Ui.Con(Sub() Assert.True(oSeguridad.Login()), Ingreso("CAMBIANTE", "vieja"), Ui.Mensaje(), Ingreso("CAMBIANTE", "nueva"))
                                         End Sub)
    End Sub

    ''' <summary>
    ''' Builds a step that fills the current, new and confirmation passwords of frmCambiarPassword
    ''' and presses Aceptar.
    ''' </summary>
    Private Shared Function Cambiar(actual As String, nueva As String, confirmacion As String) As Ui.Paso
        Return Ui.Ventana(Of frmCambiarPassword)(Sub(f)
                                                     f.txtPassword.Text = actual
                                                     f.txtPasswordNueva.Text = nueva
                                                     f.txtPasswordConfirmacion.Text = confirmacion
                                                     f.cmdAceptar.PerformClick()
                                                 End Sub)
    End Function

    <Fact>
    Sub Administrar_usuarios_agrega_cambia_y_borra_con_sus_grupos_y_no_borra_al_protegido()
        Dim sin_grupo As Boolean
        Using menu As New frmMenu
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.AdministraciónDeUsuariosToolStripMenuItem.PerformClick()),
                   Ui.Ventana(Of frmUsuarios)(Sub(f) f.cmdNuevo.PerformClick()),
                   Ui.Ventana(Of frmUsuarios_grabar)(Sub(f)
                                                         f.txtUsuario.Text = "NUEVO"
                                                         f.txtNombre.Text = "Usuario Nuevo"
                                                         f.txtPassword.Text = "abc"
                                                         ' NUEVO is saved as protected and in SUPERVISORES,
                                                         ' so the first delete attempt must be refused.
                                                         f.chkProtegido.Checked = True
                                                         f.clbGrupos.SetItemChecked(f.clbGrupos.Items.IndexOf("SUPERVISORES"), True)
                                                         f.cmdAceptar.PerformClick()
                                                     End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmUsuarios)(Sub(f)
                                                  ' Deleting a protected user is refused with a
                                                  ' message before any confirmation is asked, as no
                                                  ' Yes step precedes it.
                                                  Base.Elegir(f.dg, "dgcUsuario", "NUEVO")
                                                  f.cmdBorrar.PerformClick()
                                              End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmUsuarios)(Sub(f) f.cmdModificar.PerformClick()),
                   Ui.Ventana(Of frmUsuarios_grabar)(Sub(f)
                                                         ' Unprotects NUEVO and takes it out of SUPERVISORES
                                                         ' before saving.
                                                         f.chkProtegido.Checked = False
                                                         f.clbGrupos.SetItemChecked(f.clbGrupos.Items.IndexOf("SUPERVISORES"), False)
                                                         f.cmdAceptar.PerformClick()
                                                     End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmUsuarios)(Sub(f)
                                                  ' Checked while NUEVO still exists, to show that
                                                  ' unticking the group removed the membership row.
                                                  sin_grupo = Not oSEGURIDAD_USUARIOS_GRUPOS.EXISTE("NUEVO", "SUPERVISORES")
                                                  Base.Elegir(f.dg, "dgcUsuario", "NUEVO")
                                                  ' This time a confirmation appears; Yes is answered
                                                  ' and the deletion message follows.
                                                  f.cmdBorrar.PerformClick()
                                              End Sub),
                   Ui.Mensaje(DialogResult.Yes),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmUsuarios)(Sub(f) f.cmdSalir.PerformClick()),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
        End Using
        ' Messages in order: 0 is the first save, 1 the refused delete, 2 the save after
        ' modifying, 3 the confirmation and 4 the deletion.
        Assert.Equal("El registro ha sido grabado.", Ui.Mensajes(0))
        Assert.Contains("protegido", Ui.Mensajes(1))
        Assert.True(sin_grupo)
        Assert.Equal("El registro se ha borrado.", Ui.Mensajes(4))
        Assert.False(oSEGURIDAD_USUARIOS.EXISTE("NUEVO"))
    End Sub

    <Fact>
    Sub Administrar_usuarios_se_niega_a_un_usuario_sin_grupo()
        ' The user gets an empty password, and ConUsuario adds it to no group.
        ConUsuario("SINGRUPO", "", Sub()
                                       ' Sets the current user, so the menu checks SINGRUPO's
                                       ' access.
                                       mDATOS.USUARIO = "SINGRUPO"
                                       Using menu As New frmMenu
                                           Ui.Con(Sub() menu.ShowDialog(),
                                                  Ui.Ventana(Of frmMenu)(Sub(f) f.AdministraciónDeUsuariosToolStripMenuItem.PerformClick()),
                                                  Ui.Mensaje(),
                                                  Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
                                       End Using
                                       Assert.Contains("Acceso denegado", Ui.Mensajes(0))
                                       ' SUPERVISOR still passes the same module check, so the
                                       ' refusal is tied to the user, not the module.
                                       Assert.True(oSeguridad.INGRESO("SUPERVISOR", "AS", "SEGURIDAD", "ADMINISTRACION"))
                                   End Sub)
    End Sub
End Class
