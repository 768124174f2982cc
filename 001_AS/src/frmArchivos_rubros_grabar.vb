Imports ObreNex

Public Class frmArchivos_rubros_grabar
    ''' <summary>
    ''' Starts as True so closing the window any way other than a passed Aceptar reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Zero means a new code; any other value is the code whose description is changed.
    ''' </summary>
    Public PARAMETRO_CODIGO As Integer

    Private Sub frmArchivos_rubros_grabar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PARAMETRO_CODIGO <> 0 Then
            txtCodigo.Text = PARAMETRO_CODIGO.ToString
            ' The code is the key, so only the description can change.
            txtCodigo.ReadOnly = True
            txtDescripcion.Text = oTABLA_RUBROS.SELECT_DESCRIPCION(CShort(PARAMETRO_CODIGO))
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim codigo As Short

        If Not Short.TryParse(txtCodigo.Text, codigo) Then
            MessageBox.Show("El código debe ser un número entre -32768 y 32767.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If

        If PARAMETRO_CODIGO = 0 AndAlso oTABLA_RUBROS.EXISTE(codigo) Then
            MessageBox.Show("El código ya existe.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus()
            Exit Sub
        End If

        If txtDescripcion.Text.Trim = "" Then
            MessageBox.Show("Indique la descripción.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDescripcion.Focus()
            Exit Sub
        End If

        CANCELADO = False
        ' A modal form is not disposed on Close, so the caller can still read the fields and CANCELADO.
        Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Close()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub txtDescripcion_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.Otros)
    End Sub
End Class
