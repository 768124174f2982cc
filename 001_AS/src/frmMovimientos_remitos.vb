Imports System.Data.SqlClient
Imports ObreNex.oCOMPROBANTES
Imports ObreNex.mDATOS
Public Class frmMovimientos_remitos
    ''' <summary>
    ''' Must be set before the form loads: CargarGrila reads it once in Load to choose which row is
    ''' shown first. At the field's default of 0 it matches only a row whose REGISTRO is 0.
    ''' </summary>
    Public REGISTRO As Integer

    ''' <summary>
    ''' Single table behind bsComprobantes for the whole life of the form. Every loader clears and
    ''' refills it in place, so the binding set up in CargarGrila stays valid.
    ''' </summary>
    Dim dtRegistros As New DataTable
    ''' <summary>
    ''' Bound once to dtRegistros in CargarGrila. Its Sort and Position decide which row dg shows as
    ''' current, and that row is what Modificar, Borrar and Imprimir act on.
    ''' </summary>
    Dim bsComprobantes As New BindingSource


    Private Sub frmMovimientos_remitos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CargarGrila()
    End Sub

    ''' <summary>
    ''' Escape reuses the Salir handler, so closing by keyboard and by button follow one path.
    ''' </summary>
    Private Sub frmMovimientos_remitos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the entry dialog, writes the new row in a transaction, then reloads only that row into
    ''' dtRegistros instead of refilling the whole grid.
    ''' </summary>
    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click

        ' The dialog is reached through its default instance and disposed at the end. After that,
        ' the next access creates a fresh instance with empty fields.
        With frmMovimientos_remitos_grabar

            Call .ShowDialog()

            ' The dialog's fields are still readable here because ShowDialog only hides the form
            ' when it closes.
            If .CANCELADO = False Then

                ' The number is one more than the value SELECT_MAX_NUMERO returns, and it is read
                ' before the transaction begins.
                Dim numero As Integer = SELECT_MAX_NUMERO() + 1

                Dim idRegistro As Integer
                Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cnx.Open()
                    Dim tx As SqlTransaction = cnx.BeginTransaction
                    ' The Parse and CShort conversions run before INSERT is called. Bad text in
                    ' the dialog throws here, the transaction is never committed, and disposing
                    ' the connection rolls it back.
                    idRegistro = INSERT(tx,
                                      numero,
                                      DateTime.Parse(.txtFecha.Text),
                                      Integer.Parse(.txtNumero_persona.Text),
                                      .txtNombre_persona.Text,
                                      .txtDescripcion.Text,
                                      CShort(.txtCodigo_rubro.SelectedValue),
                                      .txtObservaciones.Text)
                    tx.Commit()
                End Using


                ' The value INSERT returned is treated as the REGISTRO key of the new row and used
                ' to read it back in full.
                Dim s = SQL & " WHERE REGISTRO = " & idRegistro
                Using da As New SqlDataAdapter(s, CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                    Dim dt As New DataTable
                    da.Fill(dt)

                    ' dt.Rows(0) assumes the reload found the row and throws if dt is empty.
                    ' ImportRow copies the row by column name into dtRegistros, so it appears
                    ' through bsComprobantes without a full reload.
                    dtRegistros.ImportRow(dt.Rows(0))

                    ' Find gives the row's index in the sorted view. Setting Position to that
                    ' index makes the new row current in dg.
                    bsComprobantes.Position = bsComprobantes.Find("REGISTRO", idRegistro)
                End Using


                Call MostrarInformacion("El registro ha sido grabado.", "MOVIMIENTOS > COMPROBANTES > Nuevo")

            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Edits the row selected in dg. The dialog receives the key, the row is updated in a
    ''' transaction, and the old grid row is then swapped for a freshly read copy.
    ''' </summary>
    Private Sub ModificarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton1.Click

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "", "")
            Exit Sub
        End If

        Dim idRegistro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        With frmMovimientos_remitos_grabar

            ' Must be set before ShowDialog so the dialog can work with this record.
            .PARAMETRO_REGISTRO = idRegistro
            Call .ShowDialog()

            If .CANCELADO = False Then

                Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cnx.Open()
                    Dim tx As SqlTransaction = cnx.BeginTransaction
                    Call ObreNex.oCOMPROBANTES.UPDATE(tx,
                                idRegistro,
                                Integer.Parse(.txtNumero.Text),
                                DateTime.Parse(.txtFecha.Text),
                                Integer.Parse(.txtNumero_persona.Text),
                                .txtNombre_persona.Text,
                                .txtDescripcion.Text,
                                CShort(.txtCodigo_rubro.SelectedValue),
                                .txtObservaciones.Text)
                    tx.Commit()
                End Using

                ' Marks the old row Deleted, which hides it from bsComprobantes. Without
                ' AcceptChanges here it stays in dtRegistros.Rows until the next Rows.Clear.
                CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()

                Dim s = SQL & " WHERE REGISTRO = " & .PARAMETRO_REGISTRO

                Using da As New SqlDataAdapter(s, CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                    Dim dt As New DataTable
                    da.Fill(dt)

                    ' The reloaded row is imported as a new row, so the values shown are the ones
                    ' stored after UPDATE, not the dialog text.
                    dtRegistros.ImportRow(dt.Rows(0))

                    bsComprobantes.Position = bsComprobantes.Find("REGISTRO", .PARAMETRO_REGISTRO)
                End Using

                Call MostrarInformacion("El registro ha sido grabado.", "MOVIMIENTOS > COMPROBANTES > Modificar")

            End If

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes in the database first and only then removes the row locally.
    ''' If DELETE throws, the grid is left unchanged.
    ''' </summary>
    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "", "")
            Exit Sub
        End If

        Dim idRegistro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        ' Button2 (No) is the default, so pressing Enter cancels the delete.
        If MessageBox.Show("Está seguro que desea borrar el registro?",
                           "ATENCION",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()
            Dim tx As SqlTransaction = cnx.BeginTransaction
            Call DELETE(tx, idRegistro)
            tx.Commit()
        End Using

        CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
        ' AcceptChanges turns the Deleted mark into a real removal, so the row is dropped from
        ' dtRegistros.Rows, not just hidden.
        dtRegistros.AcceptChanges()

        MessageBox.Show("El registro ha sido eliminado.",
                        "ATENCION",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Runs once on Load. It binds dtRegistros to bsComprobantes and dg; later filters only refill
    ''' the table.
    ''' </summary>
    Private Sub CargarGrila()

        ' Fill appends to existing rows, so the table is cleared first. The same step comes before
        ' every Fill in this form.
        dtRegistros.Rows.Clear()

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()

            Dim s = SQL & " WHERE REGISTRO = " & REGISTRO

            Using da As New SqlDataAdapter(s, cnx)

                da.Fill(dtRegistros)

                bsComprobantes.DataSource = dtRegistros

                ' This sort stays on the view after every later Fill. The ORDER BY in the filter
                ' queries therefore only sets the order rows are added in; NUMERO DESC still
                ' decides the order shown.
                bsComprobantes.Sort = "NUMERO DESC"

                ' Turned off before DataSource is assigned, so no columns are generated from
                ' dtRegistros' schema and only columns already defined on dg, such as dgcRegistro,
                ' appear.
                dg.AutoGenerateColumns = False
                dg.DataSource = bsComprobantes
            End Using
        End Using

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both report sources are built from the same selected REGISTRO before the viewer opens.
    ''' Disposing afterwards means the next print starts with a new default instance.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click

        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione un registro.", "", "")
            Exit Sub
        End If

        Dim idRegistro As Integer = dg.CurrentRow.Cells("dgcRegistro").Value

        frmReportesViewerComprobante.crv1.ReportSource = oMovimientosComprobantes.ReporteSolicitud(idRegistro)
        frmReportesViewerComprobante.crv2.ReportSource = oMovimientosComprobantes.ReporteRecibido(idRegistro)
        frmReportesViewerComprobante.Text = "COMPROBANTE"
        Call frmReportesViewerComprobante.ShowDialog()
        Call frmReportesViewerComprobante.Dispose()

    End Sub

    ''' <summary>
    ''' Loads the whole previous calendar month. Like the other filter handlers, it clears, fills
    ''' and then updates the count through TOTALIZA.
    ''' </summary>
    Private Sub ElMesPasadoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ElMesPasadoToolStripMenuItem1.Click

        dtRegistros.Rows.Clear()

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()

            ' DateSerial normalises out-of-range parts. In January, month 0 becomes December of
            ' the previous year.
            Dim fd = DateSerial(Date.Today.Year, Date.Today.Month - 1, 1)
            ' The yyyyMMdd form is read by SQL Server the same way whatever the session's date
            ' format.
            Dim fdS = Format(fd, "yyyyMMdd")

            ' Day 0 means the last day of the month before. If today is the 15th of March in a
            ' leap year, fd is 1 February and fh is 29 February.
            Dim fh = DateSerial(Date.Today.Year, Date.Today.Month, 0)
            Dim fhS = Format(fh, "yyyyMMdd")

            Dim s = SQL & " WHERE COMPROBANTES.FECHA >= '" & fdS & "' AND COMPROBANTES.FECHA <= '" & fhS & "'"

            Using da As New SqlDataAdapter(s, cnx)

                da.Fill(dtRegistros)

                Call TOTALIZA()

                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If

            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Loads only rows whose FECHA equals today's date.
    ''' </summary>
    Private Sub FiltroHoyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltroHoyToolStripMenuItem.Click
        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()

            Dim t = Format(Date.Today, "yyyyMMdd")

            Dim s = SQL & " WHERE COMPROBANTES.FECHA = '" & t & "' ORDER BY COMPROBANTES.FECHA, COMPROBANTES.REGISTRO"

            Using da As New SqlDataAdapter(s, cnx)

                dtRegistros.Rows.Clear()

                da.Fill(dtRegistros)

                Call TOTALIZA()

                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads the current week, taken as Sunday to Saturday because DayOfWeek counts Sunday as 0.
    ''' </summary>
    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltroEstaSemanaToolStripMenuItem.Click

        dtRegistros.Rows.Clear()

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()

            ' If today is Wednesday the 3rd, DayOfWeek is 3, so the day argument is 0 and
            ' DateSerial returns the last day of the previous month, which is that Sunday.
            Dim fd = DateSerial(Date.Today.Year,
                                Date.Today.Month,
                                Date.Today.Day - Date.Today.DayOfWeek)

            Dim fdS = Format(fd, "yyyyMMdd")


            ' Six days after the start, the Saturday. DateSerial rolls past month end into the
            ' next month when needed.
            Dim ff = DateSerial(Date.Today.Year,
                                Date.Today.Month,
                                Date.Today.Day - Date.Today.DayOfWeek + 6)

            Dim ffS = Format(ff, "yyyyMMdd")

            Dim s = SQL & " WHERE COMPROBANTES.FECHA >= '" & fdS & "' AND FECHA <= '" & ffS & "' ORDER BY COMPROBANTES.FECHA, COMPROBANTES.REGISTRO"

            Using da As New SqlDataAdapter(s, cnx)

                da.Fill(dtRegistros)

                Call TOTALIZA()

                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads the current month, from day 1 to its last day.
    ''' </summary>
    Private Sub FiltroEsteMesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltroEsteMesToolStripMenuItem.Click

        dtRegistros.Rows.Clear()

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()

            Dim fd = DateSerial(Date.Today.Year,
                                Date.Today.Month,
                                1)
            Dim fdS = Format(fd, "yyyyMMdd")

            ' Month + 1 with day 0 gives this month's last day. In December, month 13 with day 0
            ' becomes 31 December of the same year.
            Dim ff = DateSerial(Date.Today.Year,
                                Date.Today.Month + 1,
                                0)
            Dim ffS = Format(ff, "yyyyMMdd")

            Dim s = SQL & " WHERE COMPROBANTES.FECHA >= '" & fdS & "' AND COMPROBANTES.FECHA <= '" & ffS & "' ORDER BY COMPROBANTES.FECHA, COMPROBANTES.REGISTRO"

            Using da As New SqlDataAdapter(s, cnx)

                da.Fill(dtRegistros)

                Call TOTALIZA()

                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If

            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Loads the current calendar year. Both ends are fixed to 1 January and 31 December of today's
    ''' year.
    ''' </summary>
    Private Sub FiltroEsteAñoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltroEsteAñoToolStripMenuItem.Click

        dtRegistros.Rows.Clear()

        Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnx.Open()

            Dim fd = DateSerial(Date.Today.Year,
                                1,
                                1)
            Dim fdS = Format(fd, "yyyyMMdd")

            Dim ff = DateSerial(Date.Today.Year,
                                12,
                                31)
            Dim ffS = Format(ff, "yyyyMMdd")

            Dim s = SQL & " WHERE COMPROBANTES.FECHA >= '" & fdS & "' AND COMPROBANTES.FECHA <= '" & ffS & "' ORDER BY COMPROBANTES.FECHA, COMPROBANTES.REGISTRO"

            Using da As New SqlDataAdapter(s, cnx)

                da.Fill(dtRegistros)

                Call TOTALIZA()

                If dg.Rows.Count = 0 Then
                    MessageBox.Show("No se encontraron registros.",
                                    "ATENCION",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                End If

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Takes the condition from the search dialog. Nothing is reloaded if the dialog is cancelled.
    ''' </summary>
    Private Sub BuscarParametrizadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        With frmBuscarComprobantes1
            Call .ShowDialog()

            If .CANCELADO = False Then

                dtRegistros.Rows.Clear()

                Using cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cnx.Open()

                    ' SQL_WHERE is appended as given after WHERE, so it must be a complete
                    ' condition on the columns of the SQL query.
                    Dim s = SQL & " WHERE " & .SQL_WHERE

                    Using da As New SqlDataAdapter(s, cnx)

                        da.Fill(dtRegistros)

                        Call TOTALIZA()

                        If dg.Rows.Count = 0 Then
                            MessageBox.Show("No se encontraron registros.",
                                            "ATENCION",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Information)
                        End If

                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Shows how many rows dg holds after a filter. It is only called by the filter handlers, so
    ''' the label keeps its last value after Load, new, modify and delete.
    ''' </summary>
    Private Sub TOTALIZA()
        RegistrosToolStripStatusLabel3.Text = dg.Rows.Count.ToString
    End Sub
End Class
