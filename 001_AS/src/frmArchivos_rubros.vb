' Maintains the list of rubros: a grid bound to a DataTable through a BindingSource, with add,
' modify and delete buttons that write through oTABLA_RUBROS. Each change first commits in its own
' SQL transaction and then patches dtRubros in memory, so the grid is updated without reloading
' the table. Add and modify open the frmArchivos_rubros_grabar dialog and act only when its
' CANCELADO flag is False. Totaliza refreshes the record count in the status bar.
Imports System.Data.SqlClient
Imports ObreNex


Public Class frmArchivos_rubros

    'todos los objetos que son ciente de algo deben estar declarados a nivel formulario (textos, combos, grillas, dataset)

    Dim dtRubros As New DataTable
    Dim bsRubros As New BindingSource


    Private Sub frmArchivos_rubros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only members of the SUPERVISORES group see the audit columns: creation date,
        ' modification date and user.
        If (oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(mDATOS.USUARIO, "SUPERVISORES")) = True Then
            dgcF_alta.Visible = True
            dgcF_modi.Visible = True
            dgcUsuario.Visible = True
        Else
            dgcF_alta.Visible = False
            dgcF_modi.Visible = False
            dgcUsuario.Visible = False
        End If

        'acá debemos cargar la grilla
        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim SELECT_SQL As String = oTABLA_RUBROS.SQL & " ORDER BY CODIGO"
            Using dap As New SqlDataAdapter(SELECT_SQL, cnn)
                dap.Fill(dtRubros)
                bsRubros.DataSource = dtRubros
                ' The BindingSource sort keeps rows ordered by CODIGO even though ImportRow adds
                ' new rows at the end of dtRubros. For example, code 15 added after 20 still
                ' appears before it.
                bsRubros.Sort = "CODIGO"
                dg.AutoGenerateColumns = False
                dg.DataSource = bsRubros
            End Using
        End Using

        ' Totaliza counts grid rows, so it must run after the grid is bound and filled.
        Totaliza()

    End Sub


    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Dim f As frmArchivos_rubros_grabar
        ' This uses the VB default instance of the dialog. The Dispose at the end makes the next
        ' click get a new instance with empty fields.
        f = frmArchivos_rubros_grabar
        f.ShowDialog()
        If f.CANCELADO = False Then
            Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER)
                cnn.Open()
                ' The commit follows the single call. If INSERT throws, Commit is never reached
                ' and the Using block closes the connection with the transaction uncommitted.
                Dim trn As SqlTransaction = cnn.BeginTransaction
                oTABLA_RUBROS.INSERT(trn, Short.Parse(f.txtCodigo.Text), f.txtDescripcion.Text)
                trn.Commit()
            End Using
            'aca cargamos el nuevo registro al dataTable de la grilla
            Dim SELECT_SQL As String
            ' The row is read back through the same base query that filled the grid, so the
            ' imported row has the same columns as dtRubros.
            SELECT_SQL = oTABLA_RUBROS.SQL & " WHERE TABLA_RUBROS.CODIGO = @CODIGO"
            Using da As New SqlDataAdapter(SELECT_SQL, mDATOS.CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", Short.Parse(f.txtCodigo.Text))
                Dim dt As New DataTable
                da.Fill(dt)
                ' Rows(0) expects the row that was just inserted to be found by its code.
                dtRubros.ImportRow(dt.Rows(0))
                'una vez agregado el registro, debemos posicionarnos en él
                bsRubros.Position = bsRubros.Find("CODIGO", f.txtCodigo.Text)

                'totalizar
                Totaliza()
            End Using
            MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > RUBROS > Modificar")

        End If
        ' Runs on both the cancel and the save path.
        f.Dispose()
        f = Nothing

    End Sub

    Private Sub ModificarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarToolStripButton.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Dim f As frmArchivos_rubros_grabar
        f = frmArchivos_rubros_grabar
        ' The selected code is passed to the dialog, which uses it in modify mode.
        f.PARAMETRO_CODIGO = CInt(dg.CurrentRow.Cells("dgcCodigo").Value)
        f.ShowDialog()
        If f.CANCELADO = False Then
            Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER)
                cnn.Open()
                Dim trn As SqlTransaction = cnn.BeginTransaction
                oTABLA_RUBROS.UPDATE(trn, Short.Parse(f.txtCodigo.Text), f.txtDescripcion.Text)
                trn.Commit()
            End Using
            'AQUI ELIMINAMOS LA LINEA ANTES DE AGREGAR EL NUEVO VALOR
            CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
            'aca cargamos el nuevo registro al dataTable de la grilla
            Dim SELECT_SQL As String
            SELECT_SQL = oTABLA_RUBROS.SQL & " WHERE TABLA_RUBROS.CODIGO = @CODIGO"
            Using da As New SqlDataAdapter(SELECT_SQL, mDATOS.CADENA_CONEXION_SQLSERVER)
                ' The re-read uses PARAMETRO_CODIGO, the code the row had when selected, while the
                ' repositioning below searches for the text in txtCodigo.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", f.PARAMETRO_CODIGO)
                Dim dt As New DataTable
                da.Fill(dt)
                dtRubros.ImportRow(dt.Rows(0))
                'una vez agregado el registro, debemos posicionarnos en él
                bsRubros.Position = bsRubros.Find("CODIGO", f.txtCodigo.Text)
            End Using
            ' Totaliza is not called here because one row is deleted and one imported, which
            ' leaves the count the same.
            MostrarInformacion("El registro ha sido grabado.", "ARCHIVOS > RUBROS > Modificar")

        End If
        f.Dispose()
        f = Nothing
    End Sub

    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click

        'Me fijo si hay fila seleccionada
        If IsNothing(dg.CurrentRow) Then
            MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        'Obtener información para preguntar
        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' The rubro can be deleted only if no COMPROBANTES row refers to it through
            ' CODIGO_RUBRO.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM COMPROBANTES WHERE CODIGO_RUBRO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@CODIGO", dg.CurrentRow.Cells("dgcCodigo").Value.ToString)
                Dim cantidad As Integer = CInt(cmd.ExecuteScalar)
                If cantidad > 0 Then
                    MessageBox.Show("No se puede borrar el registro porque hay registros de ITEMS relacionados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            End Using
        End Using

        'Borrar
        If MessageBox.Show("Ha seleccionado Borrar el registro. Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim trn As SqlTransaction = cnn.BeginTransaction
            ' The row is deleted in the database first. The grid row is removed only after the
            ' commit succeeds.
            oTABLA_RUBROS.DELETE(trn, CShort(dg.CurrentRow.Cells("dgcCodigo").Value))
            trn.Commit()
        End Using
        ' Deleting through the DataRowView marks the row deleted, which drops it from the
        ' BindingSource view and therefore from the grid.
        CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
        Totaliza()

        MostrarInformacion("El registro se ha borrado.", "ARCHIVOS > CODIGOS DE RUBRO > Borrar")

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' The toolbar button and cmdSalir share the same close path.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub Totaliza()
        ' The count reads the grid's rows, so it reflects the BindingSource view and leaves out
        ' rows marked deleted.
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & Me.dg.Rows.Count
    End Sub

End Class
