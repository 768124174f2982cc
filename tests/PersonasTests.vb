''' <summary>
''' Drives the persons screens from the main menu. A new person is saved one validation message at a
''' time, then the grid is filtered and the person is modified and deleted. Another person's
''' negative certifications are added, changed and removed. NuevaPersona puts rows in directly
''' through oTABLA_PERSONAS, while Grabar wraps one frmPersonas_grabar attempt; later attempts set
''' only the field under test and rely on the same form still holding the earlier values. Results
''' are checked afterwards through Ui.Mensajes by index, through grid rows read with Base.Filas, and
''' through direct queries.
''' </summary>
Public Class PersonasTests
    Sub New()
        ' xUnit builds a new instance for each test, so the database is prepared before every one.
        Base.Preparar()
    End Sub

    ''' <summary>
    ''' Inserts and commits a person named ANA with a DNI, a fixed birth date and female sex, and
    ''' returns the NUMERO the insert assigned.
    ''' </summary>
    Public Shared Function NuevaPersona(apellido As String, documento As String) As Integer
        Dim numero As Integer
        Base.EnTransaccion(Sub(trs) numero = oTABLA_PERSONAS.INSERT(trs, apellido, "ANA", mTIPOS.TiposDocumentoENUM.DNI, documento, #3/5/1990#, mTIPOS.TiposSexoENUM.Femenino, "", "", ""))
        Return numero
    End Function

    ''' <summary>
    ''' The change is applied before Grabar is pressed, so the click validates the form as altered.
    ''' </summary>
    Private Shared Function Grabar(cambio As Action(Of frmPersonas_grabar)) As Ui.Paso
        Return Ui.Ventana(Of frmPersonas_grabar)(Sub(f)
                                                     cambio(f)
                                                     f.cmdGrabar.PerformClick()
                                                 End Sub)
    End Function

    <Fact>
    Sub Beneficiarios_alta_con_sus_controles_filtro_modificacion_y_baja()
        ' Leftovers from an earlier run are removed first; the person with 20999888 is then
        ' recreated, so typing that number later hits the duplicate check.
        Base.Escalar("DELETE FROM TABLA_PERSONAS WHERE NUMERO_DOCUMENTO IN ('20999888', '31222333')")
        NuevaPersona("EXISTENTE", "20999888")
        Dim filtradas, personas As Integer, nombre As String = "", nacimiento As Object = Nothing
        Dim tras_modificar, tras_borrar As New List(Of String)
        Using menu As New frmMenu
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.PersonasToolStripButton1.PerformClick()),
                   Ui.Ventana(Of frmPersonas)(Sub(f) f.NuevoToolStripButton1.PerformClick()),
                   Grabar(Sub(f)
                              ' Surname and name alone fail on the missing document type; each
                              ' later step fixes one more field and meets the next rule in turn.
                              f.txtApellido.Text = "GOMEZ"
                              f.txtNombre.Text = "LUIS"
                          End Sub), Ui.Mensaje(),
                   Grabar(Sub(f) f.txtTipo_documento.SelectedIndex = 0), Ui.Mensaje(),
                   Grabar(Sub(f) f.txtNumero_documento.Text = "20999888"), Ui.Mensaje(),
                   Grabar(Sub(f)
                              f.txtNumero_documento.Text = "31222333"
                              ' 31 February does not exist, so this attempt stops at the birth
                              ' date; the next step gives a valid date and then the sex is
                              ' missing.
                              f.txtNacimiento.Text = "31/02/1990"
                          End Sub), Ui.Mensaje(),
                   Grabar(Sub(f) f.txtNacimiento.Text = "05/03/1990"), Ui.Mensaje(),
                   Grabar(Sub(f) f.txtTipo_sexo.SelectedIndex = 1), Ui.Mensaje(),
                   Ui.Ventana(Of frmPersonas)(Sub(f)
                                                  ' Text full of LIKE wildcards and brackets is typed
                                                  ' first to check that the filter copes with it;
                                                  ' filtering by GOMEZ should then leave one row.
                                                  f.ApellidoNombreToolStripTextBox1.Text = "GO[M*Z%"
                                                  f.ApellidoNombreToolStripTextBox1.Text = "GOMEZ"
                                                  filtradas = f.dg.Rows.Count
                                                  ' Modificar acts on the current row, which is the
                                                  ' only one the filter left.
                                                  f.ModificarToolStripButton1.PerformClick()
                                              End Sub),
                   Grabar(Sub(f)
                              f.txtNombre.Text = "LUIS ALBERTO"
                              ' The empty birth date is saved only after the Yes answer to the
                              ' question that follows, and it then reaches the table as NULL.
                              f.txtNacimiento.Text = ""
                          End Sub), Ui.Mensaje(DialogResult.Yes), Ui.Mensaje(),
                   Ui.Ventana(Of frmPersonas)(Sub(f)
                                                  ' Read through the data classes rather than the
                                                  ' grid, to show that the change reached the table.
                                                  nombre = oTABLA_PERSONAS.SELECT_NOMBRE(oTABLA_PERSONAS.SELECT_NUMERO(mTIPOS.TiposDocumentoENUM.DNI, "31222333"))
                                                  nacimiento = Base.Escalar("SELECT FECHA_NACIMIENTO FROM TABLA_PERSONAS WHERE NUMERO_DOCUMENTO = '31222333'")
                                                  ' Base.Filas joins the named columns of each row
                                                  ' with " | "; the grid is still filtered by GOMEZ,
                                                  ' so one row is expected.
                                                  tras_modificar = Base.Filas(f.dg, "dgcNumero_documento", "Column1")
                                                  Base.Elegir(f.dg, "dgcNumero_documento", "31222333")
                                                  f.BorrarToolStripButton1.PerformClick()
                                              End Sub),
                   Ui.Mensaje(DialogResult.Yes), Ui.Mensaje(),
                   Ui.Ventana(Of frmPersonas)(Sub(f)
                                                  ' Clearing the filter shows every person, so the row
                                                  ' count can be compared with COUNT(*) on the table.
                                                  f.ApellidoNombreToolStripTextBox1.Text = ""
                                                  tras_borrar = Base.Filas(f.dg, "dgcNumero_documento")
                                                  personas = CInt(Base.Escalar("SELECT COUNT(*) FROM TABLA_PERSONAS"))
                                                  f.SalirToolStripButton1.PerformClick()
                                              End Sub),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
        End Using
        ' Indexes follow the order of the Mensaje steps: 0 to 4 are the five validation failures,
        ' 5 is the first save, 6 is the question about the missing date and 7 is the save after
        ' it.
        Assert.Equal("Seleccione el tipo de documento.", Ui.Mensajes(0))
        Assert.Contains("Número de documento", Ui.Mensajes(1))
        Assert.Contains("duplicado", Ui.Mensajes(2))
        Assert.Equal("Fecha de nacimiento incorrecta.", Ui.Mensajes(3))
        Assert.Equal("Seleccione el Sexo.", Ui.Mensajes(4))
        Assert.Equal("El registro ha sido grabado.", Ui.Mensajes(5))
        Assert.Contains("Continúa sin indicar la fecha?", Ui.Mensajes(6))
        Assert.Equal("El registro ha sido grabado.", Ui.Mensajes(7))
        Assert.Equal(DBNull.Value, nacimiento)
        Assert.Equal(1, filtradas)
        Assert.Equal("GOMEZ, LUIS ALBERTO", nombre)
        Assert.Equal({"31222333 | GOMEZ, LUIS ALBERTO"}, tras_modificar)
        Assert.DoesNotContain("31222333", tras_borrar)
        Assert.Equal(personas, tras_borrar.Count)
        Assert.Equal(0, oTABLA_PERSONAS.SELECT_NUMERO(mTIPOS.TiposDocumentoENUM.DNI, "31222333"))
    End Sub

    <Fact>
    Sub Certificaciones_negativas_de_un_beneficiario_alta_modificacion_y_baja()
        Dim numero As Integer = NuevaPersona("CERTIFICADA", "27555444")
        Dim observaciones As String = "", filas As Integer
        Dim tras_modificar, tras_borrar As New List(Of String)
        ' Builds a step for the certification form; Nothing leaves the date field as the form
        ' loaded it, which is what the modification uses.
        Dim grabar = Function(fecha As String, texto As String) Ui.Ventana(Of frmMovimientos_beneficiarios_certificaciones_negativa_grabar)(Sub(f)
                                                                                                                                                 If fecha IsNot Nothing Then f.txtFecha.Text = fecha
                                                                                                                                                 f.txtObservaciones.Text = texto
                                                                                                                                                 f.cmdGrabar.PerformClick()
                                                                                                                                             End Sub)
        Using menu As New frmMenu
            Ui.Con(Sub() menu.ShowDialog(),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.BeneficiariosToolStripMenuItem1.PerformClick()),
                   Ui.Ventana(Of frmPersonas)(Sub(f)
                                                  ' The person is picked by NUMERO in the grid before
                                                  ' its certifications list is opened.
                                                  Base.Elegir(f.dg, "dgcNumero", numero)
                                                  f.BeneficiosQueRecibeToolStripMenuItem.PerformClick()
                                              End Sub),
                   Ui.Ventana(Of frmMovimientos_beneficiarios_certificaciones_negativa)(Sub(f) f.NuevoToolStripButton1.PerformClick()),
                   grabar("31/02/2024", "NO RECIBE"), Ui.Mensaje(),
                   grabar("01/12/2024", "NO RECIBE"), Ui.Mensaje(),
                   Ui.Ventana(Of frmMovimientos_beneficiarios_certificaciones_negativa)(Sub(f)
                                                                                            ' Selects the first row by its own date, which with
                                                                                            ' a single certification is the one just saved.
                                                                                            Base.Elegir(f.dg, "dgcFecha", f.dg.Rows(0).Cells("dgcFecha").Value)
                                                                                            f.ModificarToolStripButton1.PerformClick()
                                                                                        End Sub),
                   grabar(Nothing, "NO RECIBE AYUDA"),
                   Ui.Ventana(Of frmMovimientos_beneficiarios_certificaciones_negativa)(Sub(f)
                                                                                            ' No message step follows the modification, so the
                                                                                            ' script expects that save to close the form without
                                                                                            ' a message box.
                                                                                            Base.Elegir(f.dg, "dgcFecha", f.dg.Rows(0).Cells("dgcFecha").Value)
                                                                                            ' Only one row and one table record after modifying
                                                                                            ' show that the change updated the certification
                                                                                            ' instead of adding another.
                                                                                            tras_modificar = Base.Filas(f.dg, "Column1")
                                                                                            observaciones = CStr(Base.Escalar("SELECT OBSERVACIONES FROM TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA WHERE NUMERO = @P0", numero))
                                                                                            filas = CInt(Base.Escalar("SELECT COUNT(*) FROM TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA WHERE NUMERO = @P0", numero))
                                                                                            f.BorrarToolStripButton1.PerformClick()
                                                                                        End Sub),
                   Ui.Mensaje(DialogResult.Yes), Ui.Mensaje(),
                   Ui.Ventana(Of frmMovimientos_beneficiarios_certificaciones_negativa)(Sub(f)
                                                                                            tras_borrar = Base.Filas(f.dg, "Column1")
                                                                                            f.SalirToolStripButton1.PerformClick()
                                                                                        End Sub),
                   Ui.Ventana(Of frmPersonas)(Sub(f) f.Close()),
                   Ui.Ventana(Of frmMenu)(Sub(f) f.Close()))
        End Using
        Assert.Contains("Fecha", Ui.Mensajes(0))
        Assert.Equal("El registro ha sido grabado.", Ui.Mensajes(1))
        Assert.Equal("NO RECIBE AYUDA", observaciones)
        Assert.Equal(1, filas)
        Assert.Equal({"NO RECIBE AYUDA"}, tras_modificar)
        Assert.Empty(tras_borrar)
        Assert.Equal(0, CInt(Base.Escalar("SELECT COUNT(*) FROM TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA WHERE NUMERO = @P0", numero)))
    End Sub
End Class
