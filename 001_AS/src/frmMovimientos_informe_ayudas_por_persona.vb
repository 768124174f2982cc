' Collects a person number and a date range, then prints a per-person aid summary report from
' them. The number box accepts only whole-number keystrokes, and when focus leaves it the matching
' name is shown; the search button can fill both fields instead. The date boxes can be typed into
' or filled from their pickers. Printing re-parses all three inputs, connects the report to the
' SQL Server settings held in mDATOS, passes the parameters and the municipality name, and shows
' the report modally in the shared viewer form.
Imports ObreNex

Public Class frmMovimientos_informe_ayudas_por_persona
    Private Sub txtNumero_GotFocus(sender As Object, e As EventArgs) Handles txtNumero.GotFocus
        txtNumero.SelectAll()
    End Sub
    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress
        KeyPressed(e, mTIPOS.KeyPressedEnum.NUMEROS_ENTEROS_SIN_DECIMALES)
    End Sub
    ''' <summary>
    ''' Any text that is not an integer, including empty text, clears the name instead of looking it
    ''' up, so the name shown always matches the current number text.
    ''' </summary>
    Private Sub txtNumero_LostFocus(sender As Object, e As EventArgs) Handles txtNumero.LostFocus
        Dim Nro As Integer
        If Integer.TryParse(txtNumero.Text, Nro) = False Then
            txtNombre.Text = ""
        Else
            txtNombre.Text = oTABLA_PERSONAS.SELECT_NOMBRE(Nro)
        End If
    End Sub
    Private Sub cmdBuscarPersona_Click(sender As Object, e As EventArgs) Handles cmdBuscarPersona.Click
        Dim Nro As Integer
        ' A return of zero means nothing was selected, and both fields keep their previous values.
        Nro = oBuscarPersona.Buscar()
        If Nro <> 0 Then
            txtNumero.Text = Nro.ToString
            txtNombre.Text = oTABLA_PERSONAS.SELECT_NOMBRE(Nro)
            txtNumero.Focus()
            ' Focusing the number box and then sending Tab moves focus past it, which raises its
            ' LostFocus handler and repeats the name lookup for the same number.
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub SalirToolStripButton1_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        Dim Numero As Integer
        Dim FechaD As Date
        Dim FechaH As Date
        Dim NombreMunicipio As String
        ' The inputs are checked in this order: number, from-date, to-date. The first one that
        ' fails to parse shows its error and gets focus, and no report is built.
        If Integer.TryParse(txtNumero.Text, Numero) Then
            If DateTime.TryParse(txtFecha_desde.Text, FechaD) Then
                If DateTime.TryParse(txtFecha_hasta.Text, FechaH) Then
                    Dim rpt As New crResumen_ayudas()

                    ' Connection and logon must be set before VerifyDatabase, so that the check
                    ' runs against the server and database configured in mDATOS.
                    rpt.DataSourceConnections.Item(0).SetConnection(
                        mDATOS.SERVIDOR_INSTANCIA_SQLSERVER,
                        mDATOS.NOMBRE_BASE_DATOS, False)
                    rpt.DataSourceConnections.Item(0).SetLogon(
                        mDATOS.LOGIN_NAME_SQLSERVER,
                        mDATOS.PASSWORD_SQLSERVER)
                    rpt.VerifyDatabase()

                    rpt.SetParameterValue("NUMERO", Numero)
                    rpt.SetParameterValue("FECHA_DESDE", FechaD)
                    rpt.SetParameterValue("FECHA_HASTA", FechaH)
                    NombreMunicipio = oPARAMETROS.SELECT_NOMBRE_MUNICIPIO()
                    rpt.SetParameterValue("NOMBRE_MUNICIPIO", NombreMunicipio)
                    ' ShowDialog blocks until the viewer is closed; only after that are the viewer
                    ' and then the report disposed.
                    With frmReportesViewer
                        .Text = "RESUMEN DE AYUDAS POR PERSONA"
                        .crv.ReportSource = rpt
                        .ShowDialog()
                        .Dispose()
                    End With
                    rpt.Dispose()
                Else
                    MostrarError("Fecha hasta inválida.", "LISTADOS > MOVIMIENTOS > Resúmen de ayudas económicas por persona", "")
                    txtFecha_hasta.Focus()
                End If
            Else
                MostrarError("Fecha desde inválida.", "LISTADOS > MOVIMIENTOS > Resúmen de ayudas económicas por persona", "")
                txtFecha_desde.Focus()
            End If
        Else
            MostrarError("Número inválido.", "LISTADOS > MOVIMIENTOS > Resúmen de ayudas económicas por persona", "")
            txtNumero.Focus()
        End If
    End Sub
    Private Sub txtFecha_desde_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_desde.GotFocus
        txtFecha_desde.SelectAll()
    End Sub
    Private Sub txtFecha_hasta_GotFocus(sender As Object, e As EventArgs) Handles txtFecha_hasta.GotFocus
        txtFecha_hasta.SelectAll()
    End Sub
    Private Sub dtpFecha_desde_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha_desde.CloseUp
        ' The picker value is written to the box as two-digit day, two-digit month and four-digit
        ' year, for example day 5 of month 3 gives 05/03/ plus the year. Printing parses this
        ' text, not the picker value.
        txtFecha_desde.Text = Format(dtpFecha_desde.Value, "dd/MM/yyyy")
    End Sub
    Private Sub dtpFecha_hasta_CloseUp(sender As Object, e As EventArgs) Handles dtpFecha_hasta.CloseUp
        txtFecha_hasta.Text = Format(dtpFecha_hasta.Value, "dd/MM/yyyy")
    End Sub
End Class
