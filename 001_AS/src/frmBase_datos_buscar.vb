' Dialog that lets the user point the program at a SQL Server database. The fields start from the
' saved configuration or a local default. Apply passes the four values to ObreNex.mDATOS and opens
' a test connection. Only if that connection opens are the values written to oConfiguracionLocal
' and cancelado cleared, so the caller reads cancelado after closing.
Imports System.Data.SqlClient
Public Class frmBase_datos_buscar
    ''' <summary>
    ''' Starts True, so closing the window any way other than a successful Apply reports it as
    ''' cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmBase_datos_buscar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An empty saved server counts as unconfigured; only server and instance are prefilled,
        ' never login or password.
        If oConfiguracionLocal.SERVIDOR_SQLSERVER <> "" Then
            txtServidor.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER
            txtInstancia.Text = oConfiguracionLocal.INSTANCIA_SQLSERVER
        Else
            txtServidor.Text = "(local)"
            txtInstancia.Text = "SQLExpress"
        End If


    End Sub

    
    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click
        'Configurando la conexón

        Call ObreNex.mDATOS.ParametrosConexionBaseDatos(Me.txtServidor.Text, Me.txtInstancia.Text, Me.txtLogin_name_sqlserver.Text, Me.txtPassword_sqlserver.Text)
        'Comprobar Coneccion a SQL Server
        Using cnEstructura As New SqlConnection(ObreNex.mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            ' If Open throws, the message is shown and nothing is saved, leaving the dialog open
            ' to retry.
            Try
                cnEstructura.Open()
            Catch ex As Exception
                MessageBox.Show("Fallo al intentar conexión la base de datos." & vbNewLine & vbNewLine & "Detalles: " & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using

        'Grabando datos de conexión
        oConfiguracionLocal.SERVIDOR_SQLSERVER = Me.txtServidor.Text
        oConfiguracionLocal.INSTANCIA_SQLSERVER = Me.txtInstancia.Text
        oConfiguracionLocal.LOGIN_NAME_SQLSERVER = Me.txtLogin_name_sqlserver.Text
        oConfiguracionLocal.PASSWORD_SQLSERVER = Me.txtPassword_sqlserver.Text
        ' This runs only after the test connection opened, so a failed test leaves the stored
        ' settings unchanged.
        oConfiguracionLocal.Grabar()

        MessageBox.Show("La ubicación de la base de datos ha sido establecida.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Me.cancelado = False
        ' Closed, not hidden: a modal form is not disposed on Close, so the caller can still read
        ' cancelado, and Mono re-enables the caller's windows only when a dialog closes.
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Close()
    End Sub
End Class
