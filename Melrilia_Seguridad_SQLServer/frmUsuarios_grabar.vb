Imports System.Data.SqlClient

''' <summary>
''' A new user when PARAMETRO_USUARIO is "", otherwise that user: its password, its protection and
''' its groups. It writes them itself; the caller reads CANCELADO once ShowDialog returns.
''' </summary>
Public Class frmUsuarios_grabar

    ''' <summary>
    ''' Starts as True, so closing the window without a completed Aceptar reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Empty means a new user. Any other value is the user to edit, and it must be set before the
    ''' form loads.
    ''' </summary>
    Public PARAMETRO_USUARIO As String = ""

    Private Sub frmUsuarios_grabar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_USUARIO <> "" Then
            ' User and name are the key and are not changed here.
            txtUsuario.Text = PARAMETRO_USUARIO
            txtUsuario.ReadOnly = True
            txtNombre.Text = oSEGURIDAD_USUARIOS.SELECT_NOMBRE(PARAMETRO_USUARIO)
            txtNombre.ReadOnly = True
            chkProtegido.Checked = oSEGURIDAD_USUARIOS.SELECT_PROTEGIDO(PARAMETRO_USUARIO)
            ' For an existing user, a blank password keeps the stored one, because cmdAceptar
            ' updates it only when the text is not empty.
            lblPassword.Text = "CONTRASEÑA (en blanco no se cambia)"
        End If

        For Each grupo As String In oSeguridad.SELECT_GRUPOS()
            ' Every group is listed. A group is ticked only when editing and the user already
            ' belongs to it, so a new user starts with none ticked.
            clbGrupos.Items.Add(grupo, PARAMETRO_USUARIO <> "" AndAlso oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(PARAMETRO_USUARIO, grupo))
        Next
    End Sub

    ' Enter pasa al campo siguiente
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtUsuario.KeyPress, txtNombre.KeyPress, txtPassword.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If txtUsuario.Text = "" Then
            MessageBox.Show("Indique el usuario.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsuario.Focus()
            Exit Sub
        End If

        ' The duplicate check applies only to new users. When editing, txtUsuario is read-only and
        ' holds the existing key.
        If PARAMETRO_USUARIO = "" AndAlso oSEGURIDAD_USUARIOS.EXISTE(txtUsuario.Text) Then
            MessageBox.Show("El usuario " & txtUsuario.Text & " ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsuario.Focus()
            Exit Sub
        End If

        ' Membership as stored, read before the transaction on connections of its own.
        Dim pertenece As New List(Of Boolean)
        For Each grupo As String In clbGrupos.Items
            ' pertenece(i) pairs with clbGrupos.Items(i) by index, so the loop below can compare
            ' the ticked state with what is stored.
            pertenece.Add(oSEGURIDAD_USUARIOS_GRUPOS.EXISTE(txtUsuario.Text, grupo))
        Next

        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            Dim trn As SqlTransaction = cnn.BeginTransaction
            If PARAMETRO_USUARIO = "" Then
                ' A new user with an empty password is stored as the encryption of the empty text,
                ' which VALIDA_USUARIO then matches for an empty password.
                oSEGURIDAD_USUARIOS.INSERT(trn, txtUsuario.Text, EncriptaDES(txtPassword.Text, KeyDES, KeyDES), txtNombre.Text, chkProtegido.Checked)
            Else
                If txtPassword.Text <> "" Then
                    oSEGURIDAD_USUARIOS.UPDATE_PASSWORD(trn, PARAMETRO_USUARIO, EncriptaDES(txtPassword.Text, KeyDES, KeyDES))
                End If
                ' Protection is written on every save, whether or not the box changed.
                oSEGURIDAD_USUARIOS.UPDATE_SEGURIDAD_USUARIOS_PROTEGIDO(trn, PARAMETRO_USUARIO, chkProtegido.Checked)
            End If

            ' Only differences are written: a group ticked but not stored is inserted, a group
            ' stored but not ticked is deleted, and unchanged groups are left alone. Example:
            ' stored A, ticked A and B, gives one insert, for B.
            For i As Integer = 0 To clbGrupos.Items.Count - 1
                If clbGrupos.GetItemChecked(i) And Not pertenece(i) Then
                    oSEGURIDAD_USUARIOS_GRUPOS.INSERT(trn, txtUsuario.Text, clbGrupos.Items(i).ToString)
                ElseIf Not clbGrupos.GetItemChecked(i) And pertenece(i) Then
                    oSEGURIDAD_USUARIOS_GRUPOS.DELETE(trn, txtUsuario.Text, clbGrupos.Items(i).ToString)
                End If
            Next
            ' If anything above throws, Commit is skipped and closing the connection rolls back.
            trn.Commit()
        End Using

        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' This is reached only after the commit, so an exception above leaves CANCELADO True.
        CANCELADO = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Close()
    End Sub
End Class
