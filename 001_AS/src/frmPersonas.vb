' Shows the rows of TABLA_PERSONAS in a grid through a DataTable and BindingSource sorted by a
' computed APELLIDO_NOMBRE column, and lets the user add, edit, delete and filter them. Load fills
' the table once and also sets the connection parameters that every later handler's connection
' string depends on. After the edit dialog saves, only that person's row is re-read by NUMERO and
' merged into the local table instead of reloading everything. Totaliza refreshes the record count
' shown in the status bar.
Imports ObreNex
Imports System.Data.SqlClient
Public Class frmPersonas
    Dim dtPERSONAS As New DataTable
    Dim bsPERSONAS As New BindingSource
    ''' <summary>
    ''' Column computed by SQL_SELECT, so it exists only in rows read through that query.
    ''' </summary>
    Dim SORT As String = "APELLIDO_NOMBRE"
    ''' <summary>
    ''' Always-true condition, so the initial load reads every person.
    ''' </summary>
    Dim SQL_WHERE As String = " 1 = 1"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        NombreToolStripStatusLabel1.Text = oPARAMETROS.SELECT_NOMBRE_LOCALIDAD()

    End Sub
    Private Sub frmPersonas_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Runs before any connection is opened; the other handlers rely on these parameters
        ' already being set here.
        mDATOS.ParametrosConexionBaseDatos(oConfiguracionLocal.SERVIDOR_SQLSERVER, oConfiguracionLocal.INSTANCIA_SQLSERVER, oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)
        Using cn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Using da As New SqlDataAdapter(SQL_SELECT() & " WHERE " & SQL_WHERE, cn)
                da.Fill(dtPERSONAS)
                bsPERSONAS.DataSource = dtPERSONAS
                ' Sort is applied after DataSource so the BindingSource's view picks up the
                ' computed column.
                bsPERSONAS.Sort = SORT
                ' With column generation off, the grid shows only its designer columns, such as
                ' dgcNumero, which the handlers read.
                Me.dg.AutoGenerateColumns = False
                Me.dg.DataSource = bsPERSONAS
                Totaliza()
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Shared by the initial load and the single-row refreshes so that imported rows have the same
    ''' columns as dtPERSONAS.
    ''' </summary>
    Private Function SQL_SELECT() As String
        Return "SELECT *, APELLIDO + ', ' + NOMBRE AS APELLIDO_NOMBRE FROM TABLA_PERSONAS"

    End Function
    Private Sub NuevoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton1.Click
        With My.Forms.frmPersonas_grabar
            .ShowDialog()
            If .CANCELADO = False Then
                Using cn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()
                    ' Reads back only the row saved by the dialog; the dialog's PARAMETRO_NUMERO
                    ' holds the number it saved.
                    Using da As New SqlDataAdapter(SQL_SELECT() & " WHERE NUMERO = " & .PARAMETRO_NUMERO, cn)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' ImportRow copies the row into dtPERSONAS, and the sorted view places it
                        ' by name.
                        dtPERSONAS.ImportRow(dt.Rows(0))
                        ' Find returns the row's index in the sorted, filtered view, which moves
                        ' the grid selection to the new person.
                        bsPERSONAS.Position = bsPERSONAS.Find("NUMERO", .PARAMETRO_NUMERO)
                        Totaliza()
                    End Using
                End Using
            End If
            .Dispose()
        End With

    End Sub
    Private Sub ModificarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ModificarToolStripButton1.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione el registro.", "", "")
            Exit Sub
        End If
        Dim NUMERO As Integer = dg.CurrentRow.Cells("dgcNumero").Value
        With My.Forms.frmPersonas_grabar
            .PARAMETRO_NUMERO = NUMERO
            .ShowDialog()
            If .CANCELADO = False Then
                ' Deleting the old row before importing the refreshed one keeps a single copy of
                ' that NUMERO in the view.
                CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
                Using cn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
                    cn.Open()
                    Using da As New SqlDataAdapter(SQL_SELECT() & " WHERE NUMERO = " & .PARAMETRO_NUMERO, cn)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        dtPERSONAS.ImportRow(dt.Rows(0))
                        bsPERSONAS.Position = bsPERSONAS.Find("NUMERO", .PARAMETRO_NUMERO)
                        Totaliza()
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs)
        Me.Close()


    End Sub
    Private Sub Totaliza()
        ' Counts grid rows, which reflect the BindingSource view, including any active filter.
        RegistrosToolStripStatusLabel1.Text = "REGISTROS: " & (dg.Rows.Count.ToString)
    End Sub
    Private Sub BorrarToolStripButton1_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton1.Click
        Dim NUMERO As Integer
        If IsNothing(dg.CurrentRow) Then
            Exit Sub
        End If
        ' Button2 (No) is the default, so pressing Enter does not delete.
        Dim respuesta As DialogResult = MessageBox.Show("Está seguro que desea borrar el registro?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If respuesta = DialogResult.No Then
            Exit Sub
        End If
        NUMERO = dg.CurrentRow.Cells("dgcNumero").Value
        Using cn As New SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER(Integer.MinValue))
            cn.Open()
            Dim ts As SqlClient.SqlTransaction
            ts = cn.BeginTransaction
            ' The database delete is committed before the grid changes, so if it throws, the local
            ' row is kept.
            oTABLA_PERSONAS.DELETE(ts, NUMERO)
            ts.Commit()
        End Using
        ' Marks the local row as Deleted, which removes it from the view without another query.
        CType(dg.CurrentRow.DataBoundItem, DataRowView).Delete()
        Totaliza()
        MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ApellidoNombreToolStripTextBox1_TextChanged(sender As Object, e As EventArgs) Handles ApellidoNombreToolStripTextBox1.TextChanged
        ' Escaping keeps the filter expression valid, e.g. O'NEIL becomes O''NEIL and 50% becomes
        ' 50[%]. Empty text matches every name.
        bsPERSONAS.Filter = "APELLIDO_NOMBRE LIKE '%" & frmBuscarPersona.EscaparFiltro(ApellidoNombreToolStripTextBox1.Text) & "%'"
    End Sub

    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()

    End Sub

    Private Sub frmPersonas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Reuses the exit button's handler, so Escape closes the form.
            SalirToolStripButton1_Click(sender, e)
        End If

    End Sub

    Private Sub BeneficiosQueRecibeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeneficiosQueRecibeToolStripMenuItem.Click
        If dg.CurrentRow Is Nothing Then
            MostrarError("Seleccione el registro.", "", "")
            Exit Sub
        End If
        With My.Forms.frmMovimientos_beneficiarios_certificaciones_negativa
            ' Passes the selected person's number to the dialog, which is disposed after it
            ' closes.
            .PARAMETRO_NUMERO = dg.CurrentRow.Cells("dgcNumero").Value()
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ApellidoNombreToolStripTextBox1_Click(sender As Object, e As EventArgs) Handles ApellidoNombreToolStripTextBox1.Click

    End Sub
End Class
