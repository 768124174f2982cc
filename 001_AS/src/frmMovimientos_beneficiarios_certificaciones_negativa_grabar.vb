Imports ObreNex
Imports System.Data.SqlClient

Public Class frmMovimientos_beneficiarios_certificaciones_negativa_grabar
    ''' <summary>
    ''' Starts as True so closing the window any way other than a passed Grabar reads as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Number of the beneficiary.
    ''' </summary>
    Public PARAMETRO_NUMERO As Integer
    ''' <summary>
    ''' Left unset for a new certification; set, it is the date of the certification to change.
    ''' </summary>
    Public PARAMETRO_FECHA As Date

    Private Sub frmMovimientos_beneficiarios_certificaciones_negativa_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If PARAMETRO_FECHA <> Nothing Then
            Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                cnn.Open()
                Using cmd As New SqlCommand(oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.SQL & " WHERE NUMERO = @NUMERO AND FECHA = @FECHA", cnn)
                    cmd.Parameters.AddWithValue("@NUMERO", PARAMETRO_NUMERO)
                    cmd.Parameters.AddWithValue("@FECHA", PARAMETRO_FECHA)
                    Using dr As SqlDataReader = cmd.ExecuteReader()
                        dr.Read()
                        txtFecha.Text = Format(dr("FECHA"), "dd/MM/yyyy")
                        txtObservaciones.Text = dr("OBSERVACIONES").ToString()
                    End Using
                End Using
            End Using
            ' The date is part of the key, so a change keeps it.
            txtFecha.ReadOnly = True
        End If
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim fecha As Date

        If Not Date.TryParse(txtFecha.Text, fecha) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > BENEFICIARIOS > CERTIFICACION NEGATIVA > Grabar", "")
            txtFecha.Focus()
            Return
        End If

        CANCELADO = False
        ' A modal form is not disposed on Close, so the caller can still read the entered values and
        ' CANCELADO.
        Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Close()
    End Sub
End Class
