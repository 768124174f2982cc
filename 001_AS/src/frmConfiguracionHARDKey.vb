''' <summary>
''' Lets the user choose how the hardware key is reached (local, LAN or a typed IP address), test
''' that connection, and save the choice to the local configuration. On load, the stored mode
''' preselects its radio button. Apply requires a selection, opens and at once closes a test
''' connection for that mode, and only if it succeeds writes the mode (plus the IP in IP mode) and
''' saves. The public cancelado flag stays True unless saving succeeded, so callers can read it
''' after the form closes. Check runs the same connection test without saving anything.
''' </summary>
Public Class frmConfiguracionHARDKey
    ''' <summary>
    ''' Starts True so that any way of closing the form other than a successful Apply reports
    ''' cancellation to the caller.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmHARDKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored value that matches none of the cases leaves all three options unchecked; Apply
        ' then refuses to save until one is chosen.
        Select Case oConfiguracionLocal.HARDKEY_CONEXION
            Case "LOCAL"
                RadioButtonLOCAL.Checked = True
            Case "LAN"
                RadioButtonLAN.Checked = True
            Case "IP"
                RadioButtonIP.Checked = True
                ' The address is restored only in IP mode; in the other modes the text box keeps
                ' its designer value.
                txtNumero_ip.Text = oConfiguracionLocal.HARDKEY_IP
        End Select
    End Sub

    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click

        If RadioButtonLOCAL.Checked = False And RadioButtonLAN.Checked = False And RadioButtonIP.Checked = False Then
            MessageBox.Show("Debe seleccionar la ubicación de la llave HARDKey.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If RadioButtonLOCAL.Checked Then
            ' A failed test returns without touching the configuration, so a mode whose connection
            ' failed is never saved; on success the test connection is closed before continuing.
            If Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.ConectarHARDKeyLOCALOK = False Then Return
            Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.FinConexionHARDKey()
        End If

        If RadioButtonLAN.Checked Then
            If Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.ConectarHARDKeyLANOK = False Then Return
            Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.FinConexionHARDKey()
        End If

        If RadioButtonIP.Checked Then
            If Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.ConectarHARDKeyIPOK(txtNumero_ip.Text) = False Then Return
            Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.FinConexionHARDKey()
        End If

        ' Reached only after the test passed. IP mode also stores the typed address, while LOCAL
        ' and LAN leave the previously stored IP as it was.
        If RadioButtonLOCAL.Checked Then
            oConfiguracionLocal.HARDKEY_CONEXION = "LOCAL"
        ElseIf RadioButtonLAN.Checked Then
            oConfiguracionLocal.HARDKEY_CONEXION = "LAN"
        ElseIf RadioButtonIP.Checked Then
            oConfiguracionLocal.HARDKEY_CONEXION = "IP"
            oConfiguracionLocal.HARDKEY_IP = txtNumero_ip.Text
        End If

        Try
            oConfiguracionLocal.Grabar()
        Catch ex As Exception
            MessageBox.Show("Error cuando se intentaba grabar el archivo de configuración local." & vbCrLf & vbCrLf & "Detalles:" & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        MessageBox.Show("La configuración ha sido guardada.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        cancelado = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Close()
    End Sub

    Private Sub cmdChequear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChequear.Click

        ' Only a successful connection produces a message from this form, and nothing is written
        ' to the configuration here.
        If RadioButtonLOCAL.Checked Then
            If Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.ConectarHARDKeyLOCALOK = True Then
                Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.FinConexionHARDKey()
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf RadioButtonLAN.Checked Then
            If Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.ConectarHARDKeyLANOK = True Then
                Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.FinConexionHARDKey()
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf RadioButtonIP.Checked Then
            If Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.ConectarHARDKeyIPOK(txtNumero_ip.Text) = True Then
                Melrilia_Driver_HARDKey_AS.DriverHardKeyAC.FinConexionHARDKey()
                MessageBox.Show("La conexión se realizó con éxito.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    Private Sub RadioButtonIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIP.CheckedChanged
        ' Runs on both check and uncheck, so the address field is enabled only while IP is
        ' selected; focus moves there so the address can be typed at once.
        If RadioButtonIP.Checked Then
            txtNumero_ip.Enabled = True
            lblNumero_ip.Enabled = True
            txtNumero_ip.Focus()
        Else
            lblNumero_ip.Enabled = False
            txtNumero_ip.Enabled = False
        End If

    End Sub
End Class
