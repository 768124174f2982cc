Imports System.Data.SqlClient

''' <summary>
''' Changes the password of the logged-in user, mDATOS.USUARIO. The current password must validate
''' and the new one must match its confirmation before anything is written.
''' </summary>
Public Class frmCambiarPassword

    Private Sub frmCambiarPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTitulo.Text = "CAMBIAR CONTRASEÑA DE " & mDATOS.USUARIO
    End Sub

    ' Enter pasa al campo siguiente
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPassword.KeyPress, txtPasswordNueva.KeyPress, txtPasswordConfirmacion.KeyPress
        ' Chr(13) is Enter. Marking it handled keeps the key from the text box, and
        ' SelectNextControl moves focus forward in tab order, wrapping at the end.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' VALIDA_USUARIO returns "" when the password does not match, which is how the current
        ' password is checked here.
        If oSeguridad.VALIDA_USUARIO(mDATOS.USUARIO, txtPassword.Text) = "" Then
            MessageBox.Show("La contraseña actual es incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            Exit Sub
        End If

        If txtPasswordNueva.Text <> txtPasswordConfirmacion.Text Then
            MessageBox.Show("La nueva contraseña y su confirmación no coinciden.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPasswordNueva.Focus()
            Exit Sub
        End If

        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim trn As SqlTransaction = cnn.BeginTransaction
            ' The new password is stored encrypted with KeyDES as both key and vector, the form
            ' VALIDA_USUARIO compares against at login.
            oSEGURIDAD_USUARIOS.UPDATE_PASSWORD(trn, mDATOS.USUARIO, EncriptaDES(txtPasswordNueva.Text, KeyDES, KeyDES))
            trn.Commit()
        End Using

        MessageBox.Show("La contraseña ha sido cambiada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
