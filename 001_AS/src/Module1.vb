' Starts the desktop application and holds shared keyboard and message-box helpers. Main runs a
' fixed sequence: load local configuration, optionally check the hardware licence key, make sure a
' SQL Server location is set and holds the database, log the user in, update the database, ensure
' parameters exist, then run the main menu. A cancelled setup dialog or a failed check ends the
' process at once with End, so the menu and the final key disconnect are skipped.
Option Strict Off
Option Explicit On
Imports ObreNex
Imports Melrilia_Driver_HARDKey_AS
Imports Melrilia_Seguridad_SQLServer

Module Module1
    ''' <summary>
    ''' An always-true SQL condition, for building a WHERE clause that filters nothing.
    ''' </summary>
    Public CONST_WHERE_NULO As String = "1 = 1"
    Sub Main()
        ' VerificaLicenciaDeUsoHARDKey tests this flag first, so clearing it here makes the whole
        ' licence check do nothing on this start-up path.
        DriverHardKeyAC.VERIFICAR_PRESENCIA_HARDKEY = False

        System.Windows.Forms.Application.EnableVisualStyles()

        Dim dirprogramdata As New IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData)
        mDATOS.PATH_ARCHIVOS_DE_PROGRAMA = System.Windows.Forms.Application.StartupPath
        ' Local configuration must be loaded before the licence and SQL Server checks below, which
        ' read its fields.
        oConfiguracionLocal.Inicio()

        VerificaLicenciaDeUsoHARDKey()

        'Verificar que se ha definido el servidor SQLServer
        Try
            ' An empty server name means no location is set; the dialog lets the user choose one,
            ' and cancelling it ends the application.
            If oConfiguracionLocal.SERVIDOR_SQLSERVER = "" Then
                MostrarError("No se ha configurado la ubicación de la base de datos " & mDATOS.NOMBRE_BASE_DATOS, "Iniciando aplicacion.", "A continuación establezca la ubicación de la base de datos.")
                With frmBase_datos
                    .ShowDialog()
                    If .cancelado = True Then
                        .Dispose()
                        End
                    End If
                    .Dispose()
                End With
            End If
            'Configura acceso a Datos
        Catch ex As Exception
            MostrarExepcion("No se pudo consultar el archivo de configuración local.", "Main()", ex, "Comuníquese con el soporte técnico del Sistema.")
            End
        End Try

        ' The existence check below takes its connection values from mDATOS fields, not from
        ' oConfiguracionLocal, and this call runs before it.
        mDATOS.ParametrosConexionBaseDatos(oConfiguracionLocal.SERVIDOR_SQLSERVER, oConfiguracionLocal.INSTANCIA_SQLSERVER, oConfiguracionLocal.LOGIN_NAME_SQLSERVER, oConfiguracionLocal.PASSWORD_SQLSERVER)

        Try
            ' If the server lacks the database named by mDATOS.NOMBRE_BASE_DATOS, the user is sent
            ' back to the location dialog; any exception during the check ends the application.
            If Not mDATA_BASE.EXISTE_DATABASE(mDATOS.SERVIDOR_SQLSERVER, mDATOS.INSTANCIA_SQLSERVER, mDATOS.LOGIN_NAME_SQLSERVER, mDATOS.PASSWORD_SQLSERVER, mDATOS.NOMBRE_BASE_DATOS) Then
                MostrarError("La ubicación " & oConfiguracionLocal.SERVIDOR_SQLSERVER & "\" & oConfiguracionLocal.INSTANCIA_SQLSERVER & " no contiene la base de datos RC.", "Main()", "A continuación indique una ubicación válida para RC.")
                With frmBase_datos
                    .ShowDialog()
                    If .cancelado = True Then
                        .Dispose()
                        End
                    End If
                    .Dispose()
                End With
            End If
        Catch ex As Exception
            MostrarExepcion("No se pudo consultar el archivo de configuración local.", "Main()", ex, "Comuníquese con el soporte técnico del Sistema.")
            End
        End Try
        'VERIFICA SI EL USUARIO PUEDE INICIAR SISTEMA
        If oSeguridad.Login = False Then
            End
        End If

        ' Runs only after a successful login and before the parameter check.
        VERSION.ACTUALIZA_BASE_DATOS()

        ' VER Si existe parametro
        If oPARAMETROS.EXISTE Then
            'El sistema ya tiene datos de sus parámetros configurados.
        Else
            MessageBox.Show("Configure la repartición.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            With frmParametros
                .ShowDialog()
                If .CANCELADO Then
                    .Dispose()
                    End
                End If
                .Dispose()
            End With
        End If

        'MENU PRINCIPAL
        Try
            ' Blocks until the menu form closes. An exception escaping the message loop is shown,
            ' and control then still reaches the key disconnect below.
            Application.Run(frmMenu)
        Catch ex As Exception
            MostrarExepcion("Error inesperado. Lea el detalle antes de llamar al servicio técnico.", "Manejador de errores de Main()", ex, "Solicite servicio técnico.")
        End Try

        DriverHardKeyAC.FinConexionHARDKey()
    End Sub
    ''' <summary>
    ''' Filters a form's KeyPress by input type. Enter is swallowed and sent as Tab to move focus to
    ''' the next control. For decimals, Format(0, ".0") reveals the current culture's separator:
    ''' with a comma culture it gives ",0", so a typed "." is swallowed and "," is sent instead. For
    ''' whole numbers a "." is discarded. For MAYUSCULAS the character is upper-cased in place.
    ''' </summary>
    Sub KeyPressed(ByRef e As System.Windows.Forms.KeyPressEventArgs, ByVal Tipo As mTIPOS.KeyPressedEnum)
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        ElseIf Tipo = mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_DECIMALES Then
            If CStr(e.KeyChar) = "." And Not Left(Format(0, ".0"), 1) = "." Then
                e.Handled = True
                SendKeys.Send(Left(Format(0, ".0"), 1))
            End If
        ElseIf Tipo = mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES Then
            If CStr(e.KeyChar) = "." Then e.Handled = True
        ElseIf Tipo = mTIPOS.KeyPressedEnum.MAYUSCULAS Then
            e.KeyChar = UCase(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' Shows an error box with the message, then a Fuente section, and adds a Sugerencia section
    ''' only when a suggestion is given.
    ''' </summary>
    Public Sub MostrarError(ByVal mensaje As String, ByVal fuente As String, Optional ByVal sugerencia As String = "")
        If sugerencia <> "" Then
            MessageBox.Show(mensaje & vbCrLf & vbCrLf & "Fuente: " & vbCrLf & fuente & vbCrLf & vbCrLf & "Sugerencia:" & vbCrLf & sugerencia, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(mensaje & vbCrLf & vbCrLf & "Fuente: " & vbCrLf & fuente & vbCrLf & vbCrLf, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' Like MostrarError, but adds Ex.Message under Detalles, so Ex must not be Nothing. An empty
    ''' suggestion is shown as "No hay sugerencias.".
    ''' </summary>
    Public Sub MostrarExepcion(ByVal mensaje As String, ByVal Fuente As String, ByVal Ex As Exception, ByVal sugerencia As String)
        If sugerencia <> "" Then
            MessageBox.Show(mensaje & vbCrLf & vbCrLf & "Fuente: " & vbCrLf & Fuente & vbCrLf & vbCrLf & "Detalles: " & vbCrLf & Ex.Message & vbCrLf & _
                            vbCrLf & "Sugerencia:" & vbCrLf & sugerencia, "EXEPCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(mensaje & vbCrLf & vbCrLf & "Fuente: " & vbCrLf & Fuente & vbCrLf & vbCrLf & "Detalles: " & vbCrLf & Ex.Message & vbCrLf & _
                            vbCrLf & "Sugerencia:" & vbCrLf & "No hay sugerencias.", "EXEPCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Public Sub MostrarInformacion(ByVal mensaje As String, ByVal fuente As String)
        MessageBox.Show(mensaje, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Does nothing unless the presence flag is set. Otherwise it makes sure the key connection
    ''' settings exist, checks that the key is present and reads the licence expiry; a cancelled
    ''' dialog or a failed step ends the application.
    ''' </summary>
    Private Sub VerificaLicenciaDeUsoHARDKey()
        Dim fecha_vencimiento As Date
        If DriverHardKeyAC.VERIFICAR_PRESENCIA_HARDKEY Then
            If oConfiguracionLocal.HARDKEY_CONEXION = "" Then
                MessageBox.Show("A continuación configure los parámetros de la llave HARDKey.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                With frmConfiguracionHARDKey
                    .ShowDialog()
                    If .cancelado Then
                        .Dispose()
                        MessageBox.Show("No podrá continuar hasta configurar la llave.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End If
                    .Dispose()
                End With
            End If

            If Not mHARDKey.VerificarPresenciaOkHARDKey() Then
                End
            End If
            fecha_vencimiento = DriverHardKeyAC.FechaVencimientoLicenciaUsoHARDKey()
            ' Comparing with Nothing tests for the default Date value; in that case the driver's
            ' mensaje_error is shown and the application ends.
            If fecha_vencimiento = Nothing Then
                MostrarError(DriverHardKeyAC.mensaje_error, "Verificar licencia de uso durante el inicio de la aplicación.", "Comuníquese con el soporte técnico de Melrilia.")
                End
            Else
                ' The test is strictly earlier than today, so a licence that expires today still
                ' passes. "ddMMyyyy" shows the expiry as eight digits with no separators.
                If fecha_vencimiento < Date.Today Then
                    MsgBox("Caduco el " & Format(fecha_vencimiento, "ddMMyyyy"))
                    MostrarError("La licencia de uso ha expirado.", "VerificaLicenciaDeUso en Main() de Module1.", "A continuación siga el asistente para renovar el período de licencia.")
                    With frmHabilitacionLicenciaUso
                        ' The renewal dialog receives the expired date before it is shown.
                        .parametro_fecha_vencida = fecha_vencimiento
                        .ShowDialog()
                        If .cancelado Then
                            .Dispose()
                            End
                        End If
                        .Dispose()
                    End With
                End If
            End If
        End If

    End Sub

End Module
