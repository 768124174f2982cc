''' <summary>
''' The program as the tests see it: its start folder (beside the runner) holds CONFIGURACION.XML,
''' and the database AS on the SQL Server stand-in that test.sh starts is made once, as
''' frmBase_datos_crear makes it. The user is SUPERVISOR.
''' </summary>
Public Class Base
    Public Const SERVIDOR As String = "(local)"
    Public Const INSTANCIA As String = "SQLExpress"
    Public Const LOGIN As String = "sa"
    Private Shared lista As Boolean

    Public Shared Sub Preparar()
        If lista Then Return
        ' The office's own regional settings: dates are typed day first.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("es-AR")
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        mDATOS.PATH_ARCHIVOS_DE_PROGRAMA = Application.StartupPath
        oConfiguracionLocal.Inicio()
        If Not mDATA_BASE.EXISTE_DATABASE(SERVIDOR, INSTANCIA, LOGIN, "", mDATOS.NOMBRE_BASE_DATOS) Then Crear(IO.Path.Combine(IO.Path.GetTempPath(), "as-pruebas"), Ui.Mensaje(DialogResult.Yes), Ui.Mensaje())
        oConfiguracionLocal.SERVIDOR_SQLSERVER = SERVIDOR
        oConfiguracionLocal.INSTANCIA_SQLSERVER = INSTANCIA
        oConfiguracionLocal.LOGIN_NAME_SQLSERVER = LOGIN
        oConfiguracionLocal.PASSWORD_SQLSERVER = ""
        oConfiguracionLocal.Grabar()
        mDATOS.ParametrosConexionBaseDatos(SERVIDOR, INSTANCIA, LOGIN, "")
        mDATOS.USUARIO = "SUPERVISOR"
        lista = True
    End Sub

    ''' <summary>
    ''' Makes the grid's row whose cell holds the value the current one, as a click on it does.
    ''' </summary>
    Public Shared Sub Elegir(dg As DataGridView, columna As String, valor As Object)
        Dim fila = dg.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(columna).Value.ToString = valor.ToString)
        dg.CurrentCell = fila.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub

    ''' <summary>
    ''' The rows the grid shows, each as its cells in the columns given, joined by " | ".
    ''' </summary>
    Public Shared Function Filas(dg As DataGridView, ParamArray columnas() As String) As List(Of String)
        Return dg.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" | ", columnas.Select(Function(c) r.Cells(c).Value))).ToList()
    End Function

    ''' <summary>
    ''' Fills frmBase_datos_crear with the stand-in's location and starts it, answering what it shows
    ''' with the steps given. Returns the form's cancelado.
    ''' </summary>
    Public Shared Function Crear(carpeta As String, ParamArray mas() As Ui.Paso) As Boolean
        Using f As New frmBase_datos_crear
            Dim pasos As New List(Of Ui.Paso) From {
                Ui.Ventana(Of frmBase_datos_crear)(Sub(v)
                                                        v.txtNombreServidor.Text = SERVIDOR
                                                        v.txtNombreInstancia.Text = INSTANCIA
                                                        v.txtLogin_name.Text = LOGIN
                                                        v.txtFolder.Text = carpeta
                                                        v.cmdIniciar.PerformClick()
                                                    End Sub)}
            pasos.AddRange(mas)
            Ui.Con(Sub() f.ShowDialog(), pasos.ToArray())
            Return f.cancelado
        End Using
    End Function

    ''' <summary>
    ''' Runs the work in a transaction of its own, committed or rolled back as asked.
    ''' </summary>
    Public Shared Sub EnTransaccion(trabajo As Action(Of SqlClient.SqlTransaction), Optional confirmar As Boolean = True)
        Using cnn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Dim trs = cnn.BeginTransaction
            trabajo(trs)
            If confirmar Then trs.Commit() Else trs.Rollback()
        End Using
    End Sub

    Public Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Using cnn As New SqlClient.SqlConnection(mDATOS.CADENA_CONEXION_SQLSERVER())
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand(sql, cnn)
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@P" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
