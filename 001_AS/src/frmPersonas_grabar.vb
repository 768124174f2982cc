' Lets the user create or edit one row of TABLA_PERSONAS through a dialog. The constructor fills
' the document-type, sex and nationality combos from the database. On Load, a non-zero
' PARAMETRO_NUMERO pulls that person's row into the controls, while zero proposes the next number.
' Saving, from the Grabar button or F12, checks the fields in a fixed order and writes through
' oTABLA_PERSONAS inside one transaction. The result goes back to the caller through CANCELADO
' and, for a new record, through PARAMETRO_NUMERO, which then holds the number returned by the
' insert.
Imports System.Data.SqlClient
Imports ObreNex.mDATOS
Imports ObreNex.mTIPOS
Imports ObreNex

''' <summary>
''' Entry or edit dialog for one beneficiary. A modal form is not disposed on Close, so the caller
''' can still read CANCELADO and PARAMETRO_NUMERO once ShowDialog returns.
''' </summary>
Public Class frmPersonas_grabar
    ''Esta variable publica la utilizan tnato nosotros para indicar que no se ha modificado ningun dato en el formulario
    ''Es lo mismo que la palabra ESCap Salir
    Public CANCELADO As Boolean = True

    ''Recibe el parametro de si es alta 0 o modificacion de un registro lo que trae en este parametro
    Public PARAMETRO_NUMERO As Integer = 0

    ''' <summary>
    ''' Runs before the caller can set PARAMETRO_NUMERO, so it loads only the lookup lists, which do
    ''' not depend on the record; the row itself is read in Load. One open connection serves all
    ''' three queries.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Using aConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            aConexion.Open()

            ''Tipos de documento
            Using aAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_DOCUMENTO", aConexion)
                Dim aTabla As New DataTable
                aAdapter.Fill(aTabla)
                Dim aBinding As New BindingSource
                aBinding.DataSource = aTabla
                ' Sorting by TIPO orders the list by code, not by the DESCRIPCION the user sees.
                aBinding.Sort = "TIPO"
                txtTipo_documento.DataSource = aBinding
                txtTipo_documento.DisplayMember = "DESCRIPCION"
                txtTipo_documento.ValueMember = "TIPO"
                ' Index -1 clears the row the binding would otherwise select, so a new record
                ' starts with no type and the Nothing check in Grabar makes the user pick one.
                txtTipo_documento.SelectedIndex = -1
            End Using

            ''Tipos de sexo
            Using aAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM TIPOS_SEXO", aConexion)
                Dim aTabla As New DataTable
                aAdapter.Fill(aTabla)
                Dim aBinding As New BindingSource
                aBinding.DataSource = aTabla
                aBinding.Sort = "TIPO"
                txtTipo_sexo.DataSource = aBinding
                txtTipo_sexo.DisplayMember = "DESCRIPCION"
                txtTipo_sexo.ValueMember = "TIPO"
                ' Same reset as the document type, so the sex check in Grabar also fires until a
                ' choice is made.
                txtTipo_sexo.SelectedIndex = -1
            End Using

            ''Nacionalidades
            Using aAdapter As New SqlClient.SqlDataAdapter("SELECT NACIONALIDAD FROM TABLA_PERSONAS GROUP BY NACIONALIDAD", aConexion)
                ' Nationalities come from values already stored in TABLA_PERSONAS; GROUP BY leaves
                ' one row per distinct value.
                Dim aTabla As New DataTable
                aAdapter.Fill(aTabla)
                Dim aBinding As New BindingSource
                aBinding.DataSource = aTabla
                aBinding.Sort = "NACIONALIDAD"
                txtNacionalidad.DataSource = aBinding
                txtNacionalidad.DisplayMember = "NACIONALIDAD"
                txtNacionalidad.ValueMember = "NACIONALIDAD"
                txtNacionalidad.SelectedIndex = -1
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Load runs on the first show, after the caller has had the chance to set PARAMETRO_NUMERO, so
    ''' the mode is decided here: non-zero fills the controls from that row, zero prepares a new
    ''' one.
    ''' </summary>
    Private Sub frmPersonas_grabar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If PARAMETRO_NUMERO <> 0 Then
            Using aConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                aConexion.Open()
                Using aComando As New SqlClient.SqlCommand("SELECT * FROM TABLA_PERSONAS WHERE NUMERO = " & PARAMETRO_NUMERO, _
                                               aConexion)
                    Dim aDataReader As SqlClient.SqlDataReader = aComando.ExecuteReader()
                    ' Only the first row returned is copied into the controls.
                    aDataReader.Read()

                    txtNumero.Text = aDataReader.Item("NUMERO").ToString

                    ' SelectedValue is matched against the TIPO column set as ValueMember, a SMALLINT,
                    ' so the value is a Short: Mono's combo matches the type too. A value with no
                    ' matching row leaves the combo without a selection.
                    txtTipo_documento.SelectedValue = CShort(aDataReader.Item("tipo_documento"))
                    txtNumero_documento.Text = aDataReader.Item("numero_documento").ToString
                    txtApellido.Text = aDataReader.Item("apellido").ToString
                    txtNombre.Text = aDataReader.Item("nombre").ToString

                    ' A NULL birth date can't be formatted, so the blank pattern is shown instead;
                    ' a stored 5 March 1990 shows as 05/03/1990.
                    If Not IsDBNull(aDataReader.Item("fecha_nacimiento")) Then
                        txtNacimiento.Text = Format(aDataReader.Item("fecha_nacimiento"), "dd/MM/yyyy")
                    Else
                        txtNacimiento.Text = "__/__/____"
                    End If

                    ' If no entry in the sex list matches this value, the combo stays unselected
                    ' and Grabar will ask for the sex again.
                    txtTipo_sexo.SelectedValue = aDataReader.Item("tipo_sexo")
                    txtNacionalidad.Text = aDataReader.Item("nacionalidad").ToString
                    txtDireccion.Text = aDataReader.Item("DIRECCION").ToString
                    txtObservaciones.Text = aDataReader.Item("observaciones").ToString

                    aDataReader.Close()
                End Using
            End Using
        Else
            ' The proposed number is one above the current maximum, so a maximum of 41 shows 42.
            ' It is only displayed, because the number returned by INSERT is what becomes
            ' PARAMETRO_NUMERO.
            txtNumero.Text = oTABLA_PERSONAS.SELECT_MAX_NUMERO + 1
        End If
    End Sub

    ''' <summary>
    ''' F12 runs the same checks and save as the Grabar button, passing its own arguments on as the
    ''' click's.
    ''' </summary>
    Private Sub frmPersonas_grabar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selecting everything on focus lets typing replace the whole previous value.
    ''' </summary>
    Private Sub txtApellido_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApellido.GotFocus
        txtApellido.SelectAll()
    End Sub

    Private Sub txtNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNumero_documento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero_documento.GotFocus
        txtNumero_documento.SelectAll()
    End Sub

    ''' <summary>
    ''' Free-text fields go through the shared KeyPressed filter in its Otros mode.
    ''' </summary>
    Private Sub txtApellido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApellido.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' The document number takes only what the integer mode of KeyPressed lets through, though it
    ''' is passed on to the database as text.
    ''' </summary>
    Private Sub txtNumero_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub txtObservaciones_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' The document-type combo gets the same integer filter, which limits what can be typed into
    ''' it.
    ''' </summary>
    Private Sub txtTipo_documento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTipo_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True

        ' Close keeps the modal instance alive for the caller. CANCELADO = True means nothing was saved.
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run top to bottom and stop at the first failure. Each failure brings the first tab
    ''' forward, shows a message, focuses the field and leaves without touching the database. Only
    ''' when every check passes is the record written.
    ''' </summary>
    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ''1ro se verifica que todos los datos sean correctos
        If txtTipo_documento.SelectedValue Is Nothing Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Seleccione el tipo de documento.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_documento.Focus()
            Exit Sub
        Else
            ' NN is the only type allowed to leave the document number blank, as the message says.
            If CShort(txtTipo_documento.SelectedValue) <> TiposDocumentoENUM.NN And txtNumero_documento.Text = "" Then
                TabControl1.SelectedIndex = 0
                MessageBox.Show("Número de documento invádido." & vbCrLf & vbCrLf & _
                                "La única forma de dejar en blanco esta casilla es con el tipo de documento NN.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_documento.Focus()
                Exit Sub
            Else

                ''verifica el numero de documento
                If PARAMETRO_NUMERO = 0 Then
                    ' Only new records are checked for duplicates. A non-zero result from
                    ' SELECT_NUMERO for this type and number is treated as another row already
                    ' holding them.
                    If oTABLA_PERSONAS.SELECT_NUMERO(CShort(txtTipo_documento.SelectedValue), txtNumero_documento.Text) <> 0 Then
                        MessageBox.Show("Número de documento duplicado. Un registro con ese número ya había sido registrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtNumero_documento.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ''Fecha de nacimiento
        If txtNacimiento.Text = "  /  /" Then
            ' Only text equal to "  /  /" counts as an empty date. Answering No, the default
            ' button, returns the user to the field; Yes carries on with no date.
            If MessageBox.Show("No ha indicado la Fecha de nacimiento. Verifique los libros." & vbCrLf & vbCrLf & _
                                "Si cuenta con ese dato puede dejarlo en blanco y continuar." & vbCrLf & _
                                "Continúa sin indicar la fecha?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                TabControl1.SelectedIndex = 0
                txtNacimiento.Focus()
                Exit Sub
            End If
        End If

        ' A filled date must match dd/MM/yyyy exactly: 05/03/1990 parses as 5 March 1990, while
        ' 03/15/1990 fails because 15 is not a month.
        Dim aDate As Date
        ' Read day first, as the load writes it. A blank date the user chose to leave stays
        ' Nothing and is stored as NULL.
        If txtNacimiento.Text <> "  /  /" AndAlso Not Date.TryParseExact(txtNacimiento.Text, "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, aDate) Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Fecha de nacimiento incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNacimiento.Focus()
            Exit Sub
        End If

        ''Tipo de sexo
        If txtTipo_sexo.SelectedValue Is Nothing Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show("Seleccione el Sexo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTipo_sexo.Focus()
            Exit Sub
        End If

        ' Any exception while opening the connection, writing or committing is shown through
        ' MostrarError. The form then stays open with CANCELADO unchanged, so the user can try
        ' again.
        Try
            ''Luego, se graba el registro
            Using aConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                aConexion.Open()

                Dim aTransaccion As SqlClient.SqlTransaction
                ' INSERT and UPDATE both receive this transaction, and Commit runs only after they
                ' return without error.
                aTransaccion = aConexion.BeginTransaction()

                If PARAMETRO_NUMERO = 0 Then
                    ' The number returned by INSERT replaces 0 in PARAMETRO_NUMERO, so the caller
                    ' can read the new number after ShowDialog. The document type goes in as Short
                    ' and the sex as Byte, the two conversions both calls use.
                    PARAMETRO_NUMERO = oTABLA_PERSONAS.INSERT(aTransaccion,
                                                                    txtApellido.Text,
                                                                    txtNombre.Text,
                                                                    CShort(txtTipo_documento.SelectedValue),
                                                                    txtNumero_documento.Text,
                                                                    aDate,
                                                                    CByte(txtTipo_sexo.SelectedValue),
                                                                    txtNacionalidad.Text,
                                                                    txtDireccion.Text,
                                                                    txtObservaciones.Text)
                Else
                    ' The edit keeps the existing NUMERO and writes every other field from the
                    ' form's current values.
                    oTABLA_PERSONAS.UPDATE(aTransaccion,
                                           PARAMETRO_NUMERO,
                                           txtApellido.Text,
                                           txtNombre.Text,
                                           CShort(txtTipo_documento.SelectedValue),
                                           txtNumero_documento.Text,
                                           aDate,
                                           CByte(txtTipo_sexo.SelectedValue),
                                           txtNacionalidad.Text,
                                           txtDireccion.Text,
                                           txtObservaciones.Text)
                End If
                aTransaccion.Commit()
            End Using
        Catch ex As Exception
            MostrarError(ex.Message, "BENEFICIARIOS", "")
            Exit Sub
        End Try

        ' Reached only after a successful commit, so this message and CANCELADO = False both mean
        ' the row was written.
        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ''Indica que el formulario no ha sido cancelado
        CANCELADO = False

        ''Cierra el formulario
        Me.Close()
    End Sub

    ''' <summary>
    ''' As with the other fields, focus selects the whole date so typing starts over.
    ''' </summary>
    Private Sub txtNacimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacimiento.GotFocus
        txtNacimiento.SelectAll()
    End Sub

    ''' <summary>
    ''' The date box takes the integer filter as well.
    ''' </summary>
    Private Sub txtNacimiento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNacimiento.KeyPress
        KeyPressed(e, KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub txtNacionalidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacionalidad.GotFocus
        txtNacionalidad.SelectAll()
    End Sub

    ''' <summary>
    ''' Nationality is typed as free text. Since the constructor builds its list from stored rows, a
    ''' new value appears as an entry the next time the form is opened.
    ''' </summary>
    Private Sub txtNacionalidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNacionalidad.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ''' <summary>
    ''' Fills the nationality list straight into Items rather than through a binding. The list holds
    ''' a blank first entry, then each distinct non-empty stored value in the alphabetical order
    ''' given by ORDER BY.
    ''' </summary>
    Private Sub CargaNacionalidades()
        txtNacionalidad.Items.Clear()
        ' This blank item is the one index 0 selects at the end, so the list starts with no
        ' nationality chosen.
        txtNacionalidad.Items.Add("")

        Using aConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            aConexion.Open()
            Using aComando As New SqlClient.SqlCommand("SELECT NACIONALIDAD FROM TABLA_PERSONAS WHERE NACIONALIDAD <> '' GROUP BY NACIONALIDAD ORDER BY NACIONALIDAD", _
                                           aConexion)
                Dim aDataReader As SqlClient.SqlDataReader = aComando.ExecuteReader()

                While aDataReader.Read
                    txtNacionalidad.Items.Add(aDataReader.Item("nacionalidad").ToString)
                End While
                aDataReader.Close()
            End Using
        End Using

        ''Selecciona la primer opcion
        txtNacionalidad.SelectedIndex = 0
    End Sub

    Private Sub txtNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub

    ''' <summary>
    ''' The person number takes only integer keystrokes, matching the integer values Load puts in
    ''' it.
    ''' </summary>
    Private Sub txtNumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    ''' <summary>
    ''' The address is free text under the Otros mode.
    ''' </summary>
    Private Sub txtDireccion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDireccion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub
End Class
