''' <summary>
''' Drives the program through Ui.Con as a user would, checking both what the forms show and what
''' ends up in the database. Each Ui step answers the next window or message box in turn.
''' Ui.Mensajes restarts with every Ui.Con run and lists that run's messages in the order they
''' appeared, so each expected index matches the position of a Ui.Mensaje step. Base.Preparar in the
''' constructor readies the shared database and connection first.
''' </summary>
Public Class ArchivosTests
    Sub New()
        Base.Preparar()
    End Sub

    <Fact>
    Sub Parametros_muestra_el_nombre_guardado_y_lo_actualiza()
        ' Leaves exactly one known PARAMETROS row, so both the name the form opens with and the
        ' row count after saving are predictable.
        Base.Escalar("DELETE FROM PARAMETROS")
        Base.Escalar("INSERT INTO PARAMETROS (NOMBRE_MUNICIPIO, DIRECCION_MUNICIPIO1, DIRECCION_MUNICIPIO2) VALUES ('Villa Anterior', 'Calle 1', 'Provincia')")
        Dim mostrado As String = "", habilitado As Boolean
        Using menu As New frmMenu
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.ParametrosToolStripMenuItem.PerformClick()),
                   Ui.Ventana(Of frmParametros)(Sub(f)
                                                    ' Read before editing: the form must open showing
                                                    ' the stored name.
                                                    mostrado = f.txtNombre.Text
                                                    f.txtNombre.Text = "Villa Nueva"
                                                    f.cmdAceptar.PerformClick()
                                                End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmMenu)(Sub(f)
                                              ' Read after the Parametros dialog and its message
                                              ' have closed; the assertion below requires the menu
                                              ' to be usable again.
                                              habilitado = f.Enabled
                                              f.Close()
                                          End Sub))
        End Using
        Assert.Equal("Villa Anterior", mostrado)
        Assert.True(habilitado, "El menú queda deshabilitado tras el diálogo.")
        Assert.Equal("Villa Nueva", oPARAMETROS.SELECT_NOMBRE_MUNICIPIO())
        ' The address columns were not edited, so saving the name must leave them as they were.
        Assert.Equal("Calle 1", oPARAMETROS.SELECT_DIRECCION_MUNICIPIO1())
        ' Still one row, so saving updates the existing row rather than adding another.
        Assert.Equal(1, CInt(Base.Escalar("SELECT COUNT(*) FROM PARAMETROS")))
    End Sub

    <Fact>
    Sub Rubros_alta_con_sus_controles_modificacion_y_baja_negada_mientras_un_comprobante_lo_usa()
        Dim descripcion As String = ""
        Dim registro, rubros, quedan As Integer
        Dim tras_modificar, tras_borrar As New List(Of String)
        ' Builds a step that fills the rubro entry form and accepts it. A rejected entry leaves
        ' the same form open, so the next grabar step lands on it again. A successful save returns
        ' to the list.
        Dim grabar = Function(codigo As String, texto As String) Ui.Ventana(Of frmArchivos_rubros_grabar)(Sub(f)
                                                                                                               f.txtCodigo.Text = codigo
                                                                                                               f.txtDescripcion.Text = texto
                                                                                                               f.cmdAceptar.PerformClick()
                                                                                                           End Sub)
        Using menu As New frmMenu
            ' Messages in order: code out of range (0), empty description (1), saved (2),
            ' duplicate code 71 (3, after which the still-open form is cancelled), modification
            ' saved (4), delete refused (5), confirmation answered Yes (6), deleted (7).
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.ArchivosRubrosToolStripMenuItem1.PerformClick()),
                   Ui.Ventana(Of frmArchivos_rubros)(Sub(f) f.NuevoToolStripButton.PerformClick()),
                   grabar("70000", "ROPA"), Ui.Mensaje(),
                   grabar("71", ""), Ui.Mensaje(),
                   grabar("71", "ROPA"), Ui.Mensaje(),
                   Ui.Ventana(Of frmArchivos_rubros)(Sub(f) f.NuevoToolStripButton.PerformClick()),
                   grabar("71", "OTRA"), Ui.Mensaje(),
                   Ui.Ventana(Of frmArchivos_rubros_grabar)(Sub(f) f.cmdCancelar.PerformClick()),
                   Ui.Ventana(Of frmArchivos_rubros)(Sub(f)
                                                         Base.Elegir(f.dg, "dgcCodigo", 71)
                                                         f.ModificarToolStripButton.PerformClick()
                                                     End Sub),
                   Ui.Ventana(Of frmArchivos_rubros_grabar)(Sub(f)
                                                                f.txtDescripcion.Text = "ROPA Y CALZADO"
                                                                f.cmdAceptar.PerformClick()
                                                            End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmArchivos_rubros)(Sub(f)
                                                         descripcion = oTABLA_RUBROS.SELECT_DESCRIPCION(71)
                                                         tras_modificar = Base.Filas(f.dg, "dgcCodigo", "dgcDescripcion")
                                                         rubros = CInt(Base.Escalar("SELECT COUNT(*) FROM TABLA_RUBROS"))
                                                         ' Commits a comprobante that uses rubro 71 in a
                                                         ' transaction of its own, so the delete that follows
                                                         ' must be refused.
                                                         Base.EnTransaccion(Sub(trs) registro = oCOMPROBANTES.INSERT(trs, 1, Date.Today, 1, "", "", 71, ""))
                                                         Base.Elegir(f.dg, "dgcCodigo", 71)
                                                         f.BorrarToolStripButton.PerformClick()
                                                     End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmArchivos_rubros)(Sub(f)
                                                         ' Removing that comprobante frees rubro 71, and the
                                                         ' row is still current, so Borrar now asks for
                                                         ' confirmation.
                                                         Base.Escalar("DELETE FROM COMPROBANTES WHERE REGISTRO = @P0", registro)
                                                         f.BorrarToolStripButton.PerformClick()
                                                     End Sub),
                   Ui.Mensaje(DialogResult.Yes), Ui.Mensaje(),
                   Ui.Ventana(Of frmArchivos_rubros)(Sub(f)
                                                         ' Sorts by description before reading, so the check
                                                         ' covers the list after the delete in a different
                                                         ' order. The count must still match the table.
                                                         f.dg.Sort(f.dg.Columns("dgcDescripcion"), ComponentModel.ListSortDirection.Ascending)
                                                         tras_borrar = Base.Filas(f.dg, "dgcCodigo")
                                                         quedan = CInt(Base.Escalar("SELECT COUNT(*) FROM TABLA_RUBROS"))
                                                         f.cmdSalir.PerformClick()
                                                     End Sub),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
        End Using
        Assert.Contains("número", Ui.Mensajes(0))
        Assert.Contains("descripción", Ui.Mensajes(1))
        Assert.Equal("El registro ha sido grabado.", Ui.Mensajes(2))
        Assert.Contains("ya existe", Ui.Mensajes(3))
        Assert.Equal("ROPA Y CALZADO", descripcion)
        Assert.Contains("71 | ROPA Y CALZADO", tras_modificar)
        ' List.Contains compares whole strings, so this fails only if a row still shows exactly
        ' the old description.
        Assert.DoesNotContain("71 | ROPA", tras_modificar)
        Assert.Equal(rubros, tras_modificar.Count)
        Assert.Contains("No se puede borrar", Ui.Mensajes(5))
        Assert.Equal("El registro se ha borrado.", Ui.Mensajes(7))
        Assert.False(oTABLA_RUBROS.EXISTE(71))
        Assert.DoesNotContain("71", tras_borrar)
        Assert.Equal(quedan, tras_borrar.Count)
    End Sub
End Class
