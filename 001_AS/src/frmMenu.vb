' Serves as the main MDI parent window of the application. On load it fills the title bar and
' status bar from shared objects. Its menu items and toolbar buttons open child forms inside it,
' open the parameters form modally, or pass security actions to the security module. Several entry
' points share one handler by calling it directly.
Imports ObreNex
Public Class frmMenu


    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The title is built from the application's product name and version.
        Me.Text = Application.ProductName & " - " & Application.ProductVersion

        EmpresaToolStripStatusLabel.Text = oPARAMETROS.SELECT_NOMBRE_MUNICIPIO
        UsuarioToolStripStatusLabel.Text = mDATOS.USUARIO
        ' The label shows the server and instance joined by a backslash, followed by the fixed
        ' text " (AASS.MDB)".
        NombreBaseDatosToolStripStatusLabel2.Text = oConfiguracionLocal.SERVIDOR_SQLSERVER & "\" & oConfiguracionLocal.INSTANCIA_SQLSERVER & " (AASS.MDB)"
        ' The format "000000" pads the version to six digits; for example, 42 becomes "000042".
        VersionBaseDatosToolStripStatusLabel3.Text = "VER: " & Format(oVERSION.SELECT_VERSION, "000000")


    End Sub
    Private Sub RemitoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemitoToolStripButton1.Click
        ' This uses the form's default instance. Setting MdiParent keeps the form inside this
        ' window. Show followed by Focus brings an already open instance to the front instead of
        ' opening a second one.
        With frmMovimientos_remitos
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ArchivosRubrosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosRubrosToolStripMenuItem1.Click
        With frmArchivos_rubros
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub PersonasToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonasToolStripButton1.Click
        ' Reuses the Beneficiarios handler, so the toolbar button and the menu item both open
        ' frmPersonas.
        Call BeneficiariosToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub InformeDeAyudasPorPersonaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeAyudasPorPersonaToolStripMenuItem.Click
        With frmMovimientos_informe_ayudas_por_persona
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub ParametrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParametrosToolStripMenuItem.Click
        With frmParametros
            ' ShowDialog blocks until the form closes. Dispose then makes the next access create a
            ' fresh default instance.
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub BeneficiariosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeneficiariosToolStripMenuItem1.Click
        With frmPersonas
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub MovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosToolStripMenuItem.Click
        ' Reuses the toolbar handler, so this menu item also opens the remitos form.
        Call RemitoToolStripButton1_Click(sender, e)
    End Sub

    Private Sub AdministraciónDeUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdministraciónDeUsuariosToolStripMenuItem.Click
        ' User administration opens only when INGRESO returns True for the current user with these
        ' arguments.
        If Melrilia_Seguridad_SQLServer.oSeguridad.INGRESO(mDATOS.USUARIO, "AS", "SEGURIDAD", "ADMINISTRACION") = True Then
            Call Melrilia_Seguridad_SQLServer.oSeguridad.AbmUsuarios()
        End If
    End Sub

    Private Sub LoginToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginToolStripMenuItem.Click
        ' The label is updated only after a successful login, reading the user again from mDATOS.
        If Melrilia_Seguridad_SQLServer.oSeguridad.Login() = True Then
            UsuarioToolStripStatusLabel.Text = mDATOS.USUARIO
        End If
    End Sub

    Private Sub CambiarContraseñaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarContraseñaToolStripMenuItem.Click
        Call Melrilia_Seguridad_SQLServer.oSeguridad.CambiarPassword()
    End Sub
End Class
