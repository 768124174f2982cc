Imports System.Data.SqlClient

''' <summary>
''' Lists the users and opens frmUsuarios_grabar to add or change one, or deletes the selected one.
''' Every change reloads the grid through Carga.
''' </summary>
Public Class frmUsuarios

    Private Sub frmUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the designer columns are shown; set before the data source.
        dg.AutoGenerateColumns = False
        Carga()
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Using f As New frmUsuarios_grabar
            f.ShowDialog()
            ' The grid reloads only when the dialog saved. Using disposes the dialog after
            ' CANCELADO has been read.
            If f.CANCELADO = False Then Carga()
        End Using
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        ' CurrentRow is Nothing when the grid has no rows, so Modificar and Borrar both check it
        ' before reading dgcUsuario.
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Using f As New frmUsuarios_grabar
            ' Must be set before the form is shown: it loads this user.
            f.PARAMETRO_USUARIO = dg.CurrentRow.Cells("dgcUsuario").Value.ToString
            f.ShowDialog()
            If f.CANCELADO = False Then Carga()
        End Using
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        If dg.CurrentRow Is Nothing Then
            MessageBox.Show("No seleccionó el registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Dim usuario As String = dg.CurrentRow.Cells("dgcUsuario").Value.ToString

        ' A protected user is refused before any confirmation is asked.
        If oSEGURIDAD_USUARIOS.SELECT_PROTEGIDO(usuario) Then
            MessageBox.Show("El usuario " & usuario & " está protegido y no se puede borrar.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' The default button is No, so pressing Enter does not delete.
        If MessageBox.Show("Ha seleccionado Borrar el usuario " & usuario & ". Está seguro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' Deletes the user and the groups it belongs to.
        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' The deletion runs in a transaction: if DELETE throws, Commit is skipped and
            ' disposing the connection rolls it back.
            Dim trn As SqlTransaction = cnn.BeginTransaction
            oSEGURIDAD_USUARIOS.DELETE(trn, usuario)
            trn.Commit()
        End Using
        Carga()

        MessageBox.Show("El registro se ha borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub Carga()
        ' Each call reads the whole table again, ordered by user, and the count shown is taken
        ' from the grid after binding.
        dg.DataSource = oSeguridad.SELECT_USUARIOS()
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count
    End Sub

End Class
