' Edits the municipality name and two address lines held by oPARAMETROS. Load fills the text boxes
' from the stored values, and Accept writes them back inside one SQL transaction. CANCELADO stays
' True unless the save reaches its commit, so the caller can tell whether anything was saved.
Imports ObreNex
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Melrilia_Seguridad_SQLServer

Public Class frmParametros

    Public CANCELADO As Boolean = True
    
    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNombre.KeyPress

        KeyPressed(e, KeyPressedEnum.Otros)

    End Sub
    
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Using oConexion As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            oConexion.Open()

            Dim SQLTRANSACCION As SqlTransaction = oConexion.BeginTransaction
            ' Inserts when EXISTE reports no stored record and updates otherwise. Both calls take
            ' the open transaction, so neither write is kept until Commit.
            If oPARAMETROS.EXISTE() = False Then
                oPARAMETROS.INSERT(SQLTRANSACCION, Me.txtNombre.Text, txtDireccion_municipio1.Text, txtDireccion_municipio2.Text)
            Else
                oPARAMETROS.UPDATE(SQLTRANSACCION, Me.txtNombre.Text, txtDireccion_municipio1.Text, txtDireccion_municipio2.Text)
            End If

            ' If anything before this throws, Using closes the connection without committing, and
            ' the confirmation and CANCELADO = False are skipped.
            SQLTRANSACCION.Commit()
        End Using


        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        CANCELADO = False
        ' A modal form is not disposed on Close, so the caller can still read CANCELADO after
        ' ShowDialog returns.
        Me.Close()


    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Close()
    End Sub

    
    Private Sub frmParametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtNombre.Text = oPARAMETROS.SELECT_NOMBRE_MUNICIPIO()
        txtDireccion_municipio1.Text = oPARAMETROS.SELECT_DIRECCION_MUNICIPIO1()
        txtDireccion_municipio2.Text = oPARAMETROS.SELECT_DIRECCION_MUNICIPIO2()
    End Sub
End Class
