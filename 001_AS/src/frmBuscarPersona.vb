' Loads every person row, joined to its document-type description, into an in-memory table and
' shows it in a grid through a BindingSource sorted by NOMBRE. Typing in the name or
' document-number boxes rebuilds the BindingSource filter, so no further database query runs.
' Accepting a row (button click, Enter in the grid, or F12) stores its number in NUMERO, clears
' CANCELADO and closes the form, so callers read these public fields once the form has closed.
Imports System.Data.SqlClient
Imports Melrilia_Encripta_Lib
Imports Melrilia_Seguridad_SQLServer
Imports ObreNex.mDATOS
Imports ObreNex.mTIPOS
Public Class frmBuscarPersona
    ''' <summary>
    ''' Starts as True, so closing the form by any path other than accepting a row reports a
    ''' cancellation.
    ''' </summary>
    Public CANCELADO As Boolean = True
    ''' <summary>
    ''' Keeps 0 unless a row is accepted.
    ''' </summary>
    Public NUMERO As Int32 = 0
    Dim dtPersonas As New DataTable()
    Private bsPersonas As New BindingSource()
    Private Sub frmBuscarPersona_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                cmdAceptar_Click(sender, e)
            Case Keys.F3
                txtNombre.Focus()
        End Select
    End Sub

    Private Sub frmBuscarPersona_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' APELLIDO_NOMBRE holds "surname, name" so a single LIKE can match either part. The LEFT
        ' JOIN keeps persons who have no matching document type.
        Dim Cadena As String = "SELECT 
                           TABLA_PERSONAS.*, 
                           APELLIDO + ', ' + NOMBRE AS APELLIDO_NOMBRE,
                           TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO 
                           FROM TABLA_PERSONAS 
                           LEFT JOIN TIPOS_DOCUMENTO ON TIPOS_DOCUMENTO.TIPO = TABLA_PERSONAS.TIPO_DOCUMENTO"

        Using Cnx As New SqlConnection(CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            Cnx.Open()
            Using da As New SqlDataAdapter(Cadena, Cnx)
                da.Fill(dtPersonas)
                bsPersonas.DataSource = dtPersonas
                bsPersonas.Sort = "NOMBRE"
                dg.AutoGenerateColumns = False
                dg.DataSource = bsPersonas
            End Using
        End Using
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from handling Enter itself, so the row
            ' highlighted when Enter is pressed is the one accepted.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' With no current row, such as when the filter hides every row, nothing happens and the
        ' form stays open.
        If dg.CurrentRow IsNot Nothing Then
            CANCELADO = False
            NUMERO = Convert.ToInt32(dg.CurrentRow.Cells("dgcNumero").Value)
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Brackets make [ ] * % literal inside a DataView LIKE pattern, and doubling a quote keeps it
    ''' from ending the string literal; for example, O'BRIEN 50% becomes O''BRIEN 50[%].
    ''' </summary>
    Public Shared Function EscaparFiltro(ByVal Texto As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In Texto
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Each clause is prefixed with an AND, and Substring(4) strips the first one. With only the
    ''' number typed, " AND NUMERO..." becomes " NUMERO...".
    ''' </summary>
    Private Sub Filtro()
        Dim Cadena As String = ""

        If txtNombre.Text <> "" Then
            Cadena = "AND APELLIDO_NOMBRE LIKE '%" & EscaparFiltro(txtNombre.Text) & "%'"
        End If

        If txtNumero_documento.Text <> "" Then
            Cadena &= " AND NUMERO_DOCUMENTO LIKE '%" & EscaparFiltro(txtNumero_documento.Text) & "%'"
        End If

        Try
            If Cadena <> "" Then
                bsPersonas.Filter = Cadena.Substring(4)
            Else
                bsPersonas.Filter = ""
            End If
        Catch ex As Exception
            MostrarError(ex.Message, "BUSCAR > BENEFICIARIO", "La cadena de texto que introdujo contiene caracteres no válidos como ""-"".")
        End Try
    End Sub

    Private Sub txtNombre_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNombre.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                e.Handled = True
                dg.Focus()
            Case Keys.Right
                e.Handled = True
                ' The Right arrow key moves on to the next control, as Tab would.
                SendKeys.Send("{TAB}")
        End Select
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNumero_documento_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumero_documento.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                e.Handled = True
                dg.Focus()
            Case Keys.Right
                e.Handled = True
                SendKeys.Send("{TAB}")
        End Select
    End Sub

    Private Sub txtNumero_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero_documento.KeyPress
        KeyPressed(e, KeyPressedEnum.Mayusculas)
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        ' Both boxes call Filtro on every change, so the two criteria always combine.
        Filtro()
    End Sub

    Private Sub txtNumero_documento_TextChanged(sender As Object, e As EventArgs) Handles txtNumero_documento.TextChanged
        Filtro()
    End Sub
End Class
