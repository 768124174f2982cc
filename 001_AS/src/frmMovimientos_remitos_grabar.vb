' Collects the data of one voucher in a dialog, and can load an existing voucher for editing. The
' constructor binds the category combo from TABLA_RUBROS. Load then fills the fields from
' COMPROBANTES when PARAMETRO_REGISTRO is nonzero. cmdGrabar checks the input, sets CANCELADO to
' False and closes, and the caller reads the controls afterwards. The person's name is looked up
' through oTABLA_PERSONAS whenever the person number changes or a search returns one.
Imports ObreNex

Public Class frmMovimientos_remitos_grabar
    ''' <summary>
    ''' Starts True, so closing the dialog by any route other than a passed cmdGrabar check reports
    ''' a cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it. A value of 0 leaves every field
    ''' empty, and any other value is the REGISTRO key of the row to load.
    ''' </summary>
    Public PARAMETRO_REGISTRO As Integer

    Private NUMERO As Integer

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


        '   CONECTA LA BASE DE DATOS.
        Using cnConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

            '   ABRE LA BASE DE DATOS.
            cnConexion.Open()

            '   CARGA LOS RUBROS.
            Using adaptador As New SqlClient.SqlDataAdapter("SELECT " & _
                                                            "CODIGO, " & _
                                                            "LTRIM(STR(CODIGO)) + ' - ' + DESCRIPCION AS DESCRIPCION " & _
                                                            "FROM TABLA_RUBROS", cnConexion)

                '   CREA LA TABLA.
                Dim tablaRubros As New DataTable

                '   COLOCA EL RESULTADO DE LA CONSULTA EN LA TABLA.
                adaptador.Fill(tablaRubros)

                '   ENLAZA LOS RUBROS.
                Dim bsReferencia As New BindingSource
                ' STR pads the code with spaces and LTRIM removes them, so code 7 with description
                ' Varios displays as "7 - Varios". The rows are sorted by the numeric CODIGO, not
                ' by that text.
                bsReferencia.DataSource = tablaRubros
                bsReferencia.Sort = "CODIGO"
                txtCodigo_rubro.DataSource = bsReferencia
                txtCodigo_rubro.DisplayMember = "DESCRIPCION"
                txtCodigo_rubro.ValueMember = "CODIGO"
                ' Leaves no category chosen, so a new entry must pick one before the SelectedValue
                ' check in cmdGrabar passes.
                txtCodigo_rubro.SelectedIndex = -1
            End Using
        End Using
    End Sub

    Private Sub frmMovimientos_remitos_grabar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs after the constructor, so the combo is already bound when SelectedValue is assigned
        ' below.
        If PARAMETRO_REGISTRO <> 0 Then
            Using cnConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))

                '   ABRE LA BASE DE DATOS.
                cnConexion.Open()

                Using cmComando As New SqlClient.SqlCommand("SELECT * FROM COMPROBANTES WHERE REGISTRO = @REGISTRO", cnConexion)
                    cmComando.Parameters.AddWithValue("@REGISTRO", PARAMETRO_REGISTRO)
                    Dim drReader As SqlClient.SqlDataReader = cmComando.ExecuteReader()
                    drReader.Read()

                    ' Pads the number to eight digits, so 123 shows as 00000123.
                    txtNumero.Text = Format(drReader("NUMERO"), "00000000")
                    txtFecha.Text = Format(drReader("FECHA"), "dd/MM/yyyy")
                    txtNumero_persona.Text = drReader("NUMERO_PERSONA").ToString()
                    txtNombre_persona.Text = drReader("NOMBRE_PERSONA").ToString()
                    txtDescripcion.Text = drReader("DESCRIPCION").ToString()
                    ' Matches against the ValueMember CODIGO, which selects the category entry
                    ' with that code.
                    txtCodigo_rubro.SelectedValue = drReader("CODIGO_RUBRO")
                    txtObservaciones.Text = drReader("OBSERVACIONES").ToString()

                    drReader.Close()
                End Using

            End Using
        End If
    End Sub

    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub

    Private Sub txtFecha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha.KeyPress
        ' Hands the key to the shared KeyPressed filter in its Otros mode, while the numeric
        ' fields use NUMEROS_ENTEROS_SIN_DECIMALES.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtObservaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtObservaciones.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCodigo_rubro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo_rubro.KeyPress
        KeyPressed(e, KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub cmdGrabar_Click(sender As Object, e As EventArgs) Handles cmdGrabar.Click
        Dim fechaValida As Date
        Dim intNumero_persona As Integer

        ' Parses with the current culture, so the dd/MM/yyyy text written by Load parses back only
        ' under a day-first culture.
        If Not Date.TryParse(txtFecha.Text, fechaValida) Then
            MostrarError("Fecha inválida.", "", "")
            txtFecha.Focus()
            Return
        End If

        ' The displayed name is not checked. Only the number has to parse as an Integer.
        If Not Integer.TryParse(txtNumero_persona.Text, intNumero_persona) Then
            MostrarError("Número de persona inválido.", "MOVIMIENOTS > COMPROBANTES > Grabar", "")
            txtNumero_persona.Focus()
            Return
        End If

        If txtCodigo_rubro.SelectedValue Is Nothing Then
            MostrarError("Tipo inválido.", "", "")
            txtCodigo_rubro.Focus()
            Return
        End If

        If txtCodigo_rubro.SelectedValue Is Nothing Then
            MostrarError("Indicar el número de recibo.", "MOVIMIENOTS > COMPROBANTES > Grabar", "")
            txtCodigo_rubro.Focus()
            Return
        End If

        ' Rejects only empty text, so a description made of spaces passes.
        If txtDescripcion.Text.Length() = 0 Then
            MostrarError("Indique el detalle.", "MOVIMIENOTS > COMPROBANTES > Grabar", "")
            txtDescripcion.Focus()
            Return
        End If

        ' Each failed check returns early, so this line is reached only when every check passes.
        CANCELADO = False
        ' A modal form is not disposed on Close, so the caller can still read the entered values and
        ' CANCELADO.
        Close()
    End Sub

    Private Sub txtObservaciones_LostFocus(sender As Object, e As EventArgs) Handles txtObservaciones.LostFocus
        ' Trims on leaving the field, so the observations keep no leading or trailing spaces.
        txtObservaciones.Text = txtObservaciones.Text.Trim
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Close()
    End Sub

    Private Sub cmdBuscarPersona_Click(sender As Object, e As EventArgs) Handles cmdBuscarPersona.Click
        ' A return value of 0 is treated as no selection and leaves the fields unchanged.
        Dim numero_persona As Integer = oBuscarPersona.Buscar()

        If numero_persona <> 0 Then
            txtNumero_persona.Text = numero_persona.ToString()
            txtNombre_persona.Text = oTABLA_PERSONAS.SELECT_NOMBRE(numero_persona)
            txtNumero_persona.Focus()
            ' Tabbing out of the number box raises its LostFocus, which looks the name up again
            ' and moves the cursor to the next control.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtNumero_persona_GotFocus(sender As Object, e As EventArgs) Handles txtNumero_persona.GotFocus
        ' Selecting the whole text lets a newly typed number replace the old one.
        txtNumero_persona.SelectAll()
    End Sub

    Private Sub txtNumero_persona_LostFocus(sender As Object, e As EventArgs) Handles txtNumero_persona.LostFocus
        Dim numero_persona As Integer

        ' Non-numeric text clears the name, so a name from an earlier number is not left on
        ' screen.
        If Not Integer.TryParse(txtNumero_persona.Text, numero_persona) Then
            txtNombre_persona.Text = ""
        Else
            txtNombre_persona.Text = oTABLA_PERSONAS.SELECT_NOMBRE(numero_persona)
        End If
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtNumero_persona_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_persona.KeyPress
        ' Restricts the person number to the integer key filter, matching the Integer.TryParse
        ' checks.
        KeyPressed(e, KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub
End Class
