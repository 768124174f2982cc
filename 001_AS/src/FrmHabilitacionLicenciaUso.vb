' Shows when the usage licence expires and offers two ways out: cancel, or open the remote
' enabling dialog. The caller reads cancelado once this form closes. cancelado becomes False only
' when the remote dialog reports it was not cancelled.
Imports System.Data.SqlClient
Imports ObreNex
Public Class frmHabilitacionLicenciaUso

    Public cancelado As Boolean = True
    Public parametro_fecha_vencida As Date

    Private Sub FrmHabilitacionLicenciaUso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtTitulo.Text = "La licencia de uso vence el " & Format(parametro_fecha_vencida, "dd/MM/yyyy")
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        cancelado = True
        Me.Close()

    End Sub
    Private Sub cmdRemoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoto.Click
        Dim xcancelar As Boolean
        With frmHabilitacionLicenciausoRemota
            .ShowDialog()
            ' Read the remote form's result before Dispose, while the instance is still usable.
            xcancelar = .cancelado
            .Dispose()
        End With
        If Not xcancelar Then
            cancelado = False
            Me.Close()
        End If
    End Sub
End Class
