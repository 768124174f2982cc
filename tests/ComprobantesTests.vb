''' <summary>
''' Tests the comprobante list form, its search, filters and printing, and the per-person report, on
''' rows each test inserts and later deletes. Comprobante commits a row with the next number in a
''' transaction of its own and returns its registro. Registros reads a grid's registro column back
''' as integers, so grid contents can be compared with those registros. Filter results are
''' intersected with the test's own registros, so rows already in the table do not disturb them.
''' </summary>
Public Class ComprobantesTests
    Sub New()
        Base.Preparar()
    End Sub

    Private Shared Function Comprobante(fecha As Date, descripcion As String) As Integer
        Dim registro As Integer
        ' The number is the current maximum plus one, so repeated calls never reuse a number.
        ' Rubro 0 and empty text fill the remaining fields.
        Base.EnTransaccion(Sub(trs) registro = oCOMPROBANTES.INSERT(trs, oCOMPROBANTES.SELECT_MAX_NUMERO() + 1, fecha, 1, "", descripcion, 0, ""))
        Return registro
    End Function

    Private Shared Function Registros(dg As DataGridView) As List(Of Integer)
        ' With one column, Filas yields just the cell value, which CInt turns back into a
        ' registro.
        Return Base.Filas(dg, "dgcRegistro").Select(Function(v) CInt(v)).ToList()
    End Function

    <Fact>
    Sub Comprobantes_alta_con_busqueda_de_persona_modificacion_busqueda_por_numero_y_baja()
        Dim persona As Integer = PersonasTests.NuevaPersona("AYUDADA", "28444555")
        ' Makes sure rubro 5 exists so the entry form can select it further down.
        If Not oTABLA_RUBROS.EXISTE(5) Then Base.Escalar("INSERT INTO TABLA_RUBROS (CODIGO, DESCRIPCION) VALUES (5, 'ALIMENTOS')")
        ' A row dated today, so the Today filter shows something to select before Nuevo is
        ' pressed.
        Dim otro As Integer = Comprobante(Date.Today, "OTRO")
        Dim registro As Integer, numero As Integer, descripcion As String = "", encontrados As New List(Of Integer)
        Dim tras_modificar, tras_borrar As New List(Of String), elegidos As New List(Of Integer)
        Using menu As New frmMenu
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.RemitoToolStripButton1.PerformClick()),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(f)
                                                             f.FiltroHoyToolStripMenuItem.PerformClick()
                                                             ' Makes OTRO current, so the check at 324 proves
                                                             ' that saving moves the selection to the new row.
                                                             Base.Elegir(f.dg, "dgcRegistro", otro)
                                                             f.NuevoToolStripButton1.PerformClick()
                                                         End Sub),
                   Ui.Ventana(Of frmMovimientos_remitos_grabar)(Sub(f) f.cmdBuscarPersona.PerformClick()),
                   Ui.Ventana(Of frmBuscarPersona)(Sub(f)
                                                       Base.Elegir(f.dg, "dgcNumero", persona)
                                                       f.cmdAceptar.PerformClick()
                                                   End Sub),
                   Ui.Ventana(Of frmMovimientos_remitos_grabar)(Sub(f)
                                                                    ' Typed day first, as the es-AR culture set in
                                                                    ' Base.Preparar reads dates.
                                                                    f.txtFecha.Text = Format(Date.Today, "dd/MM/yyyy")
                                                                    f.txtCodigo_rubro.SelectedValue = CShort(5)
                                                                    f.txtDescripcion.Text = "BOLSON"
                                                                    f.cmdGrabar.PerformClick()
                                                                End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(f)
                                                             ' The highest registro is taken to be the
                                                             ' comprobante just saved.
                                                             registro = CInt(Base.Escalar("SELECT MAX(REGISTRO) FROM COMPROBANTES"))
                                                             elegidos.Add(f.dg.CurrentRow.Cells("dgcRegistro").Value)
                                                             Base.Elegir(f.dg, "dgcRegistro", registro)
                                                             f.ModificarToolStripButton1.PerformClick()
                                                         End Sub),
                   Ui.Ventana(Of frmMovimientos_remitos_grabar)(Sub(f)
                                                                    f.txtDescripcion.Text = "BOLSON DE ALIMENTOS"
                                                                    f.cmdGrabar.PerformClick()
                                                                End Sub),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(f)
                                                             numero = CInt(Base.Escalar("SELECT NUMERO FROM COMPROBANTES WHERE REGISTRO = @P0", registro))
                                                             descripcion = CStr(Base.Escalar("SELECT NOMBRE_PERSONA + ' / ' + DESCRIPCION FROM COMPROBANTES WHERE REGISTRO = @P0", registro))
                                                             elegidos.Add(f.dg.CurrentRow.Cells("dgcRegistro").Value)
                                                             ' Column5 is read as the description. The assertion
                                                             ' expects exactly the new row, then OTRO.
                                                             tras_modificar = Base.Filas(f.dg, "dgcRegistro", "Column5")
                                                             ' Opens the search by number. Its result then
                                                             ' replaces the Today filter in the grid.
                                                             f.BuscarParametrizadoToolStripMenuItem.PerformClick()
                                                         End Sub),
                   Ui.Ventana(Of frmBuscarComprobantes1)(Sub(f)
                                                             f.txtNumero.Text = numero.ToString
                                                             f.cmdAceptar.PerformClick()
                                                         End Sub),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(f)
                                                             encontrados = Registros(f.dg)
                                                             Base.Elegir(f.dg, "dgcRegistro", registro)
                                                             f.BorrarToolStripButton1.PerformClick()
                                                         End Sub),
                   Ui.Mensaje(DialogResult.Yes), Ui.Mensaje(),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(f)
                                                             ' The grid still holds only the search result, so
                                                             ' after deleting that row it is empty, even though
                                                             ' OTRO remains in the table.
                                                             tras_borrar = Base.Filas(f.dg, "dgcRegistro")
                                                             f.SalirToolStripButton.PerformClick()
                                                         End Sub),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
        End Using
        ' OTRO is removed only after the assertions' values were captured.
        Base.Escalar("DELETE FROM COMPROBANTES WHERE REGISTRO = @P0", otro)
        Assert.Equal({registro, registro}, elegidos)
        ' The saved description shows in the grid right after the modification, in this order.
        Assert.Equal({registro & " | BOLSON DE ALIMENTOS", otro & " | OTRO"}, tras_modificar)
        Assert.Empty(tras_borrar)
        ' NOMBRE_PERSONA was filled from the person chosen in the search form, not typed in.
        Assert.Equal("AYUDADA, ANA / BOLSON DE ALIMENTOS", descripcion)
        Assert.Equal({registro}, encontrados)
        Assert.Equal(0, oCOMPROBANTES.SELECT_COUNT(registro))
    End Sub

    <Fact>
    Sub Los_filtros_traen_los_comprobantes_de_hoy_la_semana_el_mes_el_año_y_el_mes_pasado()
        Dim hoy As Integer = Comprobante(Date.Today, "FILTRO")
        ' In January, Month - 1 is 0, which DateSerial turns into December of the previous year.
        Dim mes_pasado As Integer = Comprobante(DateSerial(Date.Today.Year, Date.Today.Month - 1, 1), "FILTRO")
        Dim año_pasado As Integer = Comprobante(Date.Today.AddYears(-1), "FILTRO")
        ' Sunday is 0, so 7 - DayOfWeek is always between 1 and 7. On a Wednesday (3) it adds 4,
        ' and on a Sunday it adds 7: always a later Sunday.
        Dim proximo_domingo As Integer = Comprobante(Date.Today.AddDays(7 - Date.Today.DayOfWeek), "FILTRO")
        Dim vistos As New Dictionary(Of String, List(Of Integer))
        Dim filtro = Function(nombre As String, elegir As Func(Of frmMovimientos_remitos, ToolStripMenuItem)) Ui.Ventana(Of frmMovimientos_remitos)(Sub(f)
                                                                                                                                                        elegir(f).PerformClick()
                                                                                                                                                        ' Keeps only this test's four registros, so other
                                                                                                                                                        ' rows with these dates do not affect the
                                                                                                                                                        ' comparison.
                                                                                                                                                        vistos(nombre) = Registros(f.dg).Intersect({hoy, mes_pasado, año_pasado, proximo_domingo}).ToList()
                                                                                                                                                    End Sub)
        Using f As New frmMovimientos_remitos
            Ui.Con(Sub() f.ShowDialog(),
                   filtro("hoy", Function(v) v.FiltroHoyToolStripMenuItem),
                   filtro("semana", Function(v) v.FiltroEstaSemanaToolStripMenuItem),
                   filtro("mes", Function(v) v.FiltroEsteMesToolStripMenuItem),
                   filtro("año", Function(v) v.FiltroEsteAñoToolStripMenuItem),
                   filtro("mes pasado", Function(v) v.ElMesPasadoToolStripMenuItem1),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(v) v.Close()))
        End Using
        Assert.Equal({hoy}, vistos("hoy"))
        ' The coming Sunday must fall outside the week filter on any day the test runs.
        Assert.Equal({hoy}, vistos("semana"))
        ' Whether the coming Sunday is still in this month depends on the day, so it is left out
        ' of the check.
        Assert.Equal({hoy}, vistos("mes").Except({proximo_domingo}))
        ' In January the first of last month lies in the previous year, so only today's row
        ' counts. Otherwise both rows do, compared in ascending order.
        Assert.Equal(If(Date.Today.Month = 1, {hoy}, {hoy, mes_pasado}), vistos("año").Except({proximo_domingo}).OrderBy(Function(r) r).ToArray())
        Assert.Equal({mes_pasado}, vistos("mes pasado"))
        ' Cleanup runs only if every assertion passed.
        For Each r In {hoy, mes_pasado, año_pasado, proximo_domingo}
            Base.Escalar("DELETE FROM COMPROBANTES WHERE REGISTRO = @P0", r)
        Next
    End Sub

    <Fact>
    Sub Imprimir_un_comprobante_pasa_su_registro_y_la_reparticion_a_ambos_reportes()
        Dim registro As Integer = Comprobante(Date.Today, "IMPRESO")
        Dim solicitud, recibido As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Using f As New frmMovimientos_remitos
            Ui.Con(Sub() f.ShowDialog(),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(v)
                                                             v.FiltroHoyToolStripMenuItem.PerformClick()
                                                             Base.Elegir(v.dg, "dgcRegistro", registro)
                                                             ' Printing the selected row opens one viewer that
                                                             ' holds both reports.
                                                             v.ImprimirToolStripButton1.PerformClick()
                                                         End Sub),
                   Ui.Ventana(Of frmReportesViewerComprobante)(Sub(v)
                                                                   solicitud = v.crv1.ReportSource
                                                                   recibido = v.crv2.ReportSource
                                                                   v.Close()
                                                               End Sub),
                   Ui.Ventana(Of frmMovimientos_remitos)(Sub(v) v.Close()))
        End Using
        ' Each report must receive the selected registro and the municipality values from
        ' PARAMETROS, and connect to the main database.
        For Each reporte In {solicitud, recibido}
            Assert.Equal(registro, reporte.ParameterValues("REGISTRO"))
            Assert.Equal(oPARAMETROS.SELECT_NOMBRE_MUNICIPIO(), reporte.ParameterValues("NOMBRE_MUNICIPIO"))
            Assert.Equal(oPARAMETROS.SELECT_DIRECCION_MUNICIPIO2(), reporte.ParameterValues("DIRECCION_MUNICIPIO2"))
            Assert.Equal("AS", reporte.DataSourceConnections(0).DatabaseName)
        Next
        ' crv1 must hold the request report and crv2 the receipt.
        Assert.IsType(Of crComprobantesSolicitud)(solicitud)
        Assert.IsType(Of crComprobantesRecibido)(recibido)
        Base.Escalar("DELETE FROM COMPROBANTES WHERE REGISTRO = @P0", registro)
    End Sub

    <Fact>
    Sub Informe_de_ayudas_por_persona_pide_un_numero_valido_y_pasa_persona_y_fechas()
        Dim persona As Integer = PersonasTests.NuevaPersona("INFORMADA", "29333222")
        Dim reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Using menu As New frmMenu
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.InformeDeAyudasPorPersonaToolStripMenuItem.PerformClick()),
                   Ui.Ventana(Of frmMovimientos_informe_ayudas_por_persona)(Sub(f) f.ImprimirToolStripButton1.PerformClick()),
                   Ui.Mensaje(),
                   Ui.Ventana(Of frmMovimientos_informe_ayudas_por_persona)(Sub(f)
                                                                                f.txtNumero.Text = persona.ToString
                                                                                ' The text is read day first under es-AR, while the
                                                                                ' VB literals below are month first. The two
                                                                                ' describe the same whole-year range.
                                                                                f.txtFecha_desde.Text = "01/01/2024"
                                                                                f.txtFecha_hasta.Text = "31/12/2024"
                                                                                f.ImprimirToolStripButton1.PerformClick()
                                                                            End Sub),
                   Ui.Ventana(Of frmReportesViewer)(Sub(f)
                                                        reporte = f.crv.ReportSource
                                                        f.Close()
                                                    End Sub),
                   Ui.Ventana(Of frmMovimientos_informe_ayudas_por_persona)(Sub(f) f.Close()),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
        End Using
        Assert.Contains("Número inválido.", Ui.Mensajes(0))
        Assert.IsType(Of crResumen_ayudas)(reporte)
        ' The person number typed in becomes the report's NUMERO parameter.
        Assert.Equal(persona, reporte.ParameterValues("NUMERO"))
        Assert.Equal(#1/1/2024#, reporte.ParameterValues("FECHA_DESDE"))
        Assert.Equal(#12/31/2024#, reporte.ParameterValues("FECHA_HASTA"))
    End Sub
End Class
