Public Class frmLogin

    ''' <summary>
    ''' Stays True unless a right user and password are given, so closing the window any other way
    ''' reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' The user as stored in SEGURIDAD_USUARIOS, set when CANCELADO is False.
    ''' </summary>
    Public USUARIO As String = ""

    ' Enter pasa al campo siguiente
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtUsuario.KeyPress, txtPassword.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        USUARIO = oSeguridad.VALIDA_USUARIO(txtUsuario.Text, txtPassword.Text)
        If USUARIO = "" Then
            MessageBox.Show("Usuario o contraseña incorrectos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The dialog stays open for another try.
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If

        CANCELADO = False
        ' Closed rather than hidden: under Mono a modal dialog ended by Hide leaves the forms it
        ' disabled (the menu) disabled. Close does not dispose a dialog shown with ShowDialog, so
        ' the caller still reads CANCELADO.
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Close()
    End Sub
End Class
