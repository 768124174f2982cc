' A modal search dialog that turns the user's filters into a SQL WHERE fragment for the form that
' opened it. The constructor fills the category combo with a blank entry at the top. Accept (or
' F12) checks the number and the two date boxes, then joins one condition per filled field. It
' stores the result in SQL_WHERE and clears CANCELADO. Cancel, or closing the window any other
' way, leaves CANCELADO True, so the caller should read SQL_WHERE only when CANCELADO is False.
Imports ObreNex

Public Class frmBuscarComprobantes1

    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled unless cmdAceptar_Click finishes.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public SQL_WHERE As String = ""

    Sub New()
        MyBase.New()

        'Inicia!
        InitializeComponent()

        ' Poner codigo rubro
        Using da As New SqlClient.SqlDataAdapter("SELECT CODIGO, DESCRIPCION FROM TABLA_RUBROS", CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Dim dt As New DataTable
            da.Fill(dt)
            ' The empty row has DBNull in CODIGO. In a sorted DataView DBNull comes before every
            ' value, so index 0 is this blank entry, which means "any category" in
            ' cmdAceptar_Click.
            Dim dr As DataRow = dt.NewRow
            dt.Rows.Add(dr)

            Dim bs As New BindingSource
            bs.DataSource = dt
            bs.Sort = "CODIGO"

            Me.txtCodigo_rubro.DataSource = bs
            Me.txtCodigo_rubro.ValueMember = "CODIGO"
            Me.txtCodigo_rubro.DisplayMember = "DESCRIPCION"
            Me.txtCodigo_rubro.SelectedIndex = 0
        End Using
    End Sub

    ''' <summary>
    ''' Each numeric or date box passes the same KeyPressed mode as this one.
    ''' </summary>
    Private Sub txtNumero_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub txtCodigo_rubro_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo_rubro.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub


    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        Dim fecha_desdeL, fecha_hastaL As DateTime
        Dim numeroL As Integer

        ' Chequeos previos
        If txtNumero.Text <> "" AndAlso Int32.TryParse(txtNumero.Text, numeroL) = False Then
            MessageBox.Show("Número de comprobante incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero.Focus()
            Return
        ElseIf txtFecha_desde.Text <> "  /  /" AndAlso DateTime.TryParse(txtFecha_desde.Text, fecha_desdeL) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Return
        ElseIf txtFecha_hasta.Text <> "  /  /" AndAlso DateTime.TryParse(txtFecha_hasta.Text, fecha_hastaL) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Return
        End If

        ' Armamos WHERE
        SQL_WHERE = ""
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        '    se filtra, agregar joins en el form padre   '
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        If txtNombre.Text <> "" Then
            SQL_WHERE += " AND COMPROBANTES.NOMBRE_PERSONA LIKE '%" & txtNombre.Text.Replace("'", "''") & "%'"
        End If

        If txtNumero_documento.Text <> "" Then
            SQL_WHERE += " AND TABLA_PERSONAS.NUMERO_DOCUMENTO LIKE '%" & txtNumero_documento.Text.Replace("'", "''") & "%'"
        End If

        ' The blank entry added in the constructor gives DBNull here, so no category condition is
        ' added.
        If txtCodigo_rubro.SelectedValue Is DBNull.Value = False Then
            SQL_WHERE += " AND COMPROBANTES.CODIGO_RUBRO = " & txtCodigo_rubro.SelectedValue.ToString
        End If

        ' Any non-empty date was already checked at the top, so IsDate fails only on the blank
        ' text. The date is written as an eight-digit year-month-day string.
        If IsDate(txtFecha_desde.Text) = True Then
            SQL_WHERE += " AND COMPROBANTES.FECHA >= '" & DateTime.Parse(txtFecha_desde.Text).ToString("yyyyMMdd") & "'"
        End If
        If IsDate(txtFecha_hasta.Text) = True Then
            SQL_WHERE += " AND COMPROBANTES.FECHA <= '" & DateTime.Parse(txtFecha_hasta.Text).ToString("yyyyMMdd") & "'"
        End If

        ' This text already parsed as an Int32 at the top, so it is appended without quotes.
        If txtNumero.Text <> "" Then
            SQL_WHERE += " AND COMPROBANTES.NUMERO = " & txtNumero.Text
        End If

        If SQL_WHERE <> "" Then
            ' Drops the leading " AND " (5 characters) of the first condition, so " AND
            ' COMPROBANTES.NUMERO = 7" becomes "COMPROBANTES.NUMERO = 7".
            SQL_WHERE = SQL_WHERE.Substring(5)
        Else
            ' With no filters at all, the caller gets CONST_WHERE_NULO instead of an empty string.
            SQL_WHERE = CONST_WHERE_NULO
        End If

        CANCELADO = False
        ' A modal form is not disposed on Close, so the caller can still read CANCELADO and SQL_WHERE.
        Me.Close()
    End Sub

    Private Sub cmdBuscarPersona_Click(sender As Object, e As EventArgs) Handles cmdBuscarPersona.Click
        ' A result of 0 means no person was chosen, and the document box is left unchanged.
        Dim numero_persona As Integer = oBuscarPersona.Buscar()
        If numero_persona <> 0 Then
            Me.txtNumero_documento.Text = oTABLA_PERSONAS.SELECT_NUMERO_DOCUMENTO(numero_persona)
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.CANCELADO = True
        Me.Close()
    End Sub


    Private Sub txtFecha_desde_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub

    Private Sub frmBuscarComprobantes1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Child controls send keys to this handler only when the form's KeyPreview is on. F12 runs
        ' the same checks and closing as the Accept button.
        If e.KeyCode = System.Windows.Forms.Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtNombre_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.Otros)
    End Sub
End Class
