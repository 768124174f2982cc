' Creates the application's SQL Server database from a form and saves the connection settings that
' worked. The start button checks the inputs and confirms the database does not already exist. It
' then creates the folder and the database and opens a connection from the module-level
' parameters. In one transaction it creates every table and stamps the version. The result is
' handed back to the caller through cancelado once the form closes.
Imports System.Data.SqlClient
Imports ObreNex

Public Class frmBase_datos_crear

    ''' <summary>
    ''' Stays True unless every step below succeeds; the caller reads it after the form is closed.
    ''' </summary>
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Suggests "(local)" as the server only when the local configuration has no server stored yet.
    ''' </summary>
    Private Sub frmBase_datos_crear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If oConfiguracionLocal.SERVIDOR_SQLSERVER = "" Then
            txtNombreServidor.Text = "(local)"

        End If
    End Sub

    ''' <summary>
    ''' Every early Exit Sub leaves cancelado True, so the caller treats the attempt as cancelled.
    ''' The instance, login and password fields may stay empty; only the folder and the server are
    ''' required.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        If txtFolder.Text = "" Then
            MessageBox.Show("Por favor indique la carpeta que alojará la base de datos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If txtNombreServidor.Text = "" Then
            MessageBox.Show("Por favor indique el nombre del Servidor SQL Server.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Try
            ' The first existence check is also the first contact with the server, so a failed
            ' connection lands in the Catch and the user is told to install SQL Server.
            If mDATA_BASE.EXISTE_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, txtLogin_name.Text, txtPassword.Text, mDATOS.NOMBRE_BASE_DATOS) Then
                MessageBox.Show("La base de datos AC ya fue creada con anterioridad en el servidor que ha indicado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
        Catch ex As Exception
            MostrarExepcion(ex.Message, "Crear nueva base de datos.", ex, "Instale Microsoft SQL Server.")
            Exit Sub
        End Try

        ' The server and instance are joined with a backslash only for display; with an empty
        ' instance the question shows a trailing backslash.
        If MessageBox.Show("Desea crear la base de datos en " & txtNombreServidor.Text & "\" & txtNombreInstancia.Text & "?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The folder is created only after the user confirms, so declining leaves the disk
        ' untouched.
        If IO.Directory.Exists(txtFolder.Text) = False Then
            Try
                IO.Directory.CreateDirectory(txtFolder.Text)
            Catch ex As Exception
                MessageBox.Show("No se pudo crear la carpeta." & vbNewLine & vbNewLine & "Detalle: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End Try
        End If

        Cursor = Cursors.WaitCursor
        txtCreando_la_base.Visible = True
        ' Refresh paints the wait cursor and the label now, because the work below runs on the UI
        ' thread and blocks painting until it ends.
        Refresh()

        ' creada is set only when this run created the database, so the failure path below drops
        ' only a database made here, never one that was already there.
        Dim creada As Boolean = False
        If mDATA_BASE.EXISTE_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, txtLogin_name.Text, txtPassword.Text, mDATOS.NOMBRE_BASE_DATOS) = False Then
            Try
                mDATA_BASE.CREATE_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, txtFolder.Text, mDATOS.NOMBRE_BASE_DATOS, txtLogin_name.Text, txtPassword.Text)
                creada = True
            Catch ex As Exception
                MostrarExepcion("No se pudo crear la base de datos.", "CREATE_DATABASE en el formulario Crear base de datos.", ex, "Verifique los permisos del usuario.")
                Cursor = Cursors.Default
                Exit Sub
            End Try
        End If

        ' The connection parameters must be set before CADENA_CONEXION_SQLSERVER builds the
        ' connection string on the next line.
        mDATOS.ParametrosConexionBaseDatos(txtNombreServidor.Text, txtNombreInstancia.Text, txtLogin_name.Text, txtPassword.Text)

        Using cnn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cnn.Open()
            ' All tables and the version rows share one transaction, so a failure in any CREATE
            ' undoes the whole schema.
            Dim tr_SQLCreate_Table As SqlClient.SqlTransaction = cnn.BeginTransaction
            Try
                oTIPOS_SEXO.CREATE(tr_SQLCreate_Table)
                oTIPOS_DOCUMENTO.CREATE(tr_SQLCreate_Table)
                oTIPOS_DOCUMENTACION.CREATE(tr_SQLCreate_Table)
                oSEGURIDAD_GRUPOS.CREATE(tr_SQLCreate_Table)
                oSEGURIDAD_MODULOS.CREATE(tr_SQLCreate_Table)
                oSEGURIDAD_PERMISOS.CREATE(tr_SQLCreate_Table)
                oSEGURIDAD_USUARIOS.CREATE(tr_SQLCreate_Table)
                oSEGURIDAD_USUARIOS_GRUPOS.CREATE(tr_SQLCreate_Table)
                oPARAMETROS.CREATE(tr_SQLCreate_Table)
                oTABLA_PERSONAS.CREATE(tr_SQLCreate_Table)
                oTABLA_PERSONAS_CERTIFICACIONES_NEGATIVA.CREATE(tr_SQLCreate_Table)
                oTABLA_RUBROS.CREATE(tr_SQLCreate_Table)
                oCOMPROBANTES.CREATE(tr_SQLCreate_Table)

                ' The version tables are created last and stamped with the source-code version
                ' constant and the base date.
                oVERSION.CREATE_VERSION(tr_SQLCreate_Table)
                oVERSION.CREATE_VERSION_HISTORIAL(tr_SQLCreate_Table)
                oVERSION.UPDATE_VERSION(tr_SQLCreate_Table, oVERSION.CONST_VERSION_NUMERO_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_BASE)

                tr_SQLCreate_Table.Commit()
            Catch ex As Exception
                ' A database created here is dropped after the rollback, so a later attempt can
                ' create it again. Then the application ends, so the settings below are never
                ' saved on this path.
                tr_SQLCreate_Table.Rollback()
                cnn.Close()
                If creada Then mDATA_BASE.DROP_DATABASE(txtNombreServidor.Text, txtNombreInstancia.Text, mDATOS.NOMBRE_BASE_DATOS, txtLogin_name.Text, txtPassword.Text)
                MessageBox.Show("No se pudo crear todas las tablas de la base de datos." & vbNewLine & vbNewLine & "Detalles: " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End
            End Try
        End Using


        ' These settings are reached and saved only after the commit succeeds, so a failed
        ' creation leaves the stored configuration unchanged.
        oConfiguracionLocal.SERVIDOR_SQLSERVER = txtNombreServidor.Text
        oConfiguracionLocal.INSTANCIA_SQLSERVER = txtNombreInstancia.Text
        oConfiguracionLocal.LOGIN_NAME_SQLSERVER = txtLogin_name.Text
        oConfiguracionLocal.PASSWORD_SQLSERVER = txtPassword.Text
        oConfiguracionLocal.Grabar()

        txtCreando_la_base.Visible = False

        Cursor = Cursors.Default
        MessageBox.Show("La base de datos ha sido creada." & vbNewLine & vbNewLine & "Ingrese la primera vez al sistema indicado el Usuario SUPERVISOR sin contraseña." & vbNewLine & vbNewLine & "Es muy recomendable que configure las opciones de seguridad, agregando una contraseña al usuario SUPERVISOR.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' This is the only place that clears cancelado, so the caller sees success only after the
        ' commit and the saved settings.
        cancelado = False

        ' Closed, not hidden: a modal form is not disposed on Close, so the caller can still read
        ' cancelado, and Mono re-enables the caller's windows only when a dialog closes.
        Close()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Set again here, even though it starts True, so Cancel reports cancellation whatever
        ' happened before.
        cancelado = True

        Close()
    End Sub

    Private Sub cmdBuscarFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarFolder.Click
        ' The dialog starts at C:\. Any result other than Cancel copies the chosen path, and the
        ' dialog is disposed once the choice is read.
        Dim FolderDialog As New FolderBrowserDialog
        FolderDialog.SelectedPath = "C:\"
        If (FolderDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
            Me.txtFolder.Text = FolderDialog.SelectedPath
        End If
        FolderDialog.Dispose()
    End Sub
End Class
