' Shows the negative certification records of one beneficiary in a grid and lets the user add,
' change or delete them. Load fills a local DataTable for the number in PARAMETRO_NUMERO, and a
' BindingSource sorted by date feeds that table to the grid. Each change opens the entry dialog,
' writes to the database through its own connection and transaction, and then patches the local
' table instead of reloading it. Records are told apart by number plus date, the key passed to the
' write calls and used to re-read and find rows.
Imports ObreNex

Imports System.Data.SqlClient

Public Class frmMovimientos_beneficiarios_certificaciones_negativa

    ' Parámetros de entrada:
    ' Number of the beneficiary:
    Public PARAMETRO_NUMERO As Integer

    ''' <summary>
    ''' Local copy of the beneficiary's rows; the button handlers add and remove rows here so the
    ''' grid stays in step with the database without a full reload.
    ''' </summary>
    Private dtRegistros As New DataTable
    ''' <summary>
    ''' Sits between the table and the grid, so sorting and Find work on the same view the grid
    ''' shows.
    ''' </summary>
    Private bsRegistros As New BindingSource

    Private Sub frmMovimientos_beneficiarios_certificaciones_negativa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only rows whose NUMERO equals the parameter are read; the adapter opens and closes its
        ' own connection during Fill.
        Using da_datos As New SqlDataAdapter(oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.SQL & " WHERE NUMERO = @NUMERO",
                                         mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            da_datos.SelectCommand.Parameters.AddWithValue("@NUMERO", PARAMETRO_NUMERO)
            da_datos.Fill(dtRegistros)

            bsRegistros.DataSource = dtRegistros
            ' Newest date first; rows imported later also take their place in this order.
            bsRegistros.Sort = "FECHA DESC"

            ' Only the columns defined on the grid are shown, and their names, such as dgcFecha,
            ' are what the other handlers read cells by.
            dg.AutoGenerateColumns = False
            dg.DataSource = bsRegistros

        End Using

    End Sub

    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click

        ' Uses the form's default instance, so the same object is set up, shown modally and then
        ' read for CANCELADO and the text boxes.
        With frmMovimientos_beneficiarios_certificaciones_negativa_grabar
            .PARAMETRO_NUMERO = PARAMETRO_NUMERO
            .ShowDialog()

            ' Si no se canceló la operación al introducir el registro, lo grabamos:
            If Not .CANCELADO Then

                Using con As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                    con.Open()

                    Dim tra As SqlTransaction
                    tra = con.BeginTransaction

                    oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.INSERT(tra, PARAMETRO_NUMERO, DateTime.Parse(.txtFecha.Text), .txtObservaciones.Text)

                    ' The commit comes before the re-read. If INSERT throws, the
                    ' transaction is never committed, and closing the connection rolls it back.
                    tra.Commit()

                    ' Re-reads the new row by number and date on the same connection, so the grid
                    ' gets every column the query selects, not only the typed values.
                    Using da_datos As New SqlDataAdapter(oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.SQL & " WHERE TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.NUMERO = @NUMERO AND TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.FECHA = @FECHA",
                                                         con)

                        da_datos.SelectCommand.Parameters.AddWithValue("@NUMERO", PARAMETRO_NUMERO)
                        da_datos.SelectCommand.Parameters.AddWithValue("@FECHA", DateTime.Parse(.txtFecha.Text))

                        Dim dt_insertado As New DataTable

                        da_datos.Fill(dt_insertado)

                        ' Cargamos el registro en el datatable que se enlaza con el datagrid:
                        dtRegistros.ImportRow(dt_insertado.Rows(0))
                        ' Find searches the sorted view for the typed date, and moving Position
                        ' selects the new row in the grid.
                        bsRegistros.Position = bsRegistros.Find("FECHA", DateTime.Parse(.txtFecha.Text))

                    End Using

                End Using

                MostrarInformacion("El registro ha sido grabado.", "MOVIMIENTOS > BENEFICIARIOS > CERTIFICACIN NEGATIVA > Nuevo")

            End If

            ' Disposing the default instance means the next click gets a fresh dialog rather than
            ' one still holding this entry's values or CANCELADO state.
            .Dispose()

        End With

    End Sub

    Private Sub ModificarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton1.Click
        ' The key of the record to change comes from the selected row, so without a selection
        ' there is nothing to pass to the dialog.
        If dg.CurrentRow Is Nothing Then

            MostrarError("Seleccione el registro.", "MOVIMIENTOS > BENEFICIARIOS > CERTIFICACION NEGATIVA > Modificar", "")

            Exit Sub

        End If

        With frmMovimientos_beneficiarios_certificaciones_negativa_grabar
            .PARAMETRO_NUMERO = PARAMETRO_NUMERO
            ' The date of the selected row tells the dialog which record is being edited.
            .PARAMETRO_FECHA = CDate(dg.CurrentRow.Cells("dgcFecha").Value)
            .ShowDialog()

            ' Si no se canceló la operación al introducir el registro, lo grabamos:
            If Not .CANCELADO Then

                Using con As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                    con.Open()

                    Dim tra As SqlTransaction
                    tra = con.BeginTransaction

                    ' The record is addressed by the beneficiary number and the date read back
                    ' from the dialog's text box.
                    oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.UPDATE(tra, PARAMETRO_NUMERO, DateTime.Parse(.txtFecha.Text), .txtObservaciones.Text)

                    tra.Commit()

                    ' The current grid row's bound row is deleted. AcceptChanges then
                    ' drops it from dtRegistros, so the reloaded row can be imported even if the
                    ' date is unchanged.
                    CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
                    dtRegistros.AcceptChanges()

                    Using da_datos As New SqlDataAdapter(oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.SQL & " WHERE TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.NUMERO = @NUMERO AND TABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.FECHA = @FECHA",
                                                         con)

                        da_datos.SelectCommand.Parameters.AddWithValue("@NUMERO", PARAMETRO_NUMERO)
                        da_datos.SelectCommand.Parameters.AddWithValue("@FECHA", DateTime.Parse(.txtFecha.Text))

                        Dim dt_insertado As New DataTable

                        da_datos.Fill(dt_insertado)

                        ' Cargamos el registro en el datatable que se enlaza con el datagrid:
                        dtRegistros.ImportRow(dt_insertado.Rows(0))
                        bsRegistros.Position = bsRegistros.Find("FECHA", DateTime.Parse(.txtFecha.Text))

                    End Using

                End Using

            End If

            .Dispose()

        End With

    End Sub

    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click
        ' No selection gives no date to delete by, so the handler simply returns.
        If IsNothing(dg.CurrentRow) Then Exit Sub

        ' Si no se desea eliminar el registro, salimos de esta función:
        If MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then

            Exit Sub

        End If

        ' The date is read into a local before the database call, so the same key is used for the
        ' delete even though the grid row is removed afterwards.
        Dim elFecha As Date = CDate(dg.CurrentRow.Cells("dgcFecha").Value)

        Using con As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            con.Open()

            Dim tra As SqlTransaction
            tra = con.BeginTransaction

            ' The database row is removed and committed first; the local row is dropped only after
            ' that, so an exception here leaves the grid unchanged.
            oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.DELETE(tra, PARAMETRO_NUMERO, elFecha)

            tra.Commit()

        End Using

        ' Delete marks the bound row as deleted and AcceptChanges then removes it from
        ' dtRegistros, which takes it off the grid.
        CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
        dtRegistros.AcceptChanges()

        MessageBox.Show("El registro ha sido eliminado.", "ATENCION",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub frmMovimientos_beneficiarios_certificaciones_negativa_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape behaves like the exit button and closes the form.
            SalirToolStripButton1_Click(sender, e)
        End If

    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click

        Me.Close()

    End Sub

End Class
