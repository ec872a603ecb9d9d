''' <summary>
''' Main MDI window of the security program. On load it sets menu icons, hides the toolbar, and
''' writes this build's version and its update folder into the `version` table row for program 16
''' through the shared connection `cn` and transaction `g_Tran`. It also shows the configuration and
''' window menus only to the `sys` user and titles the window by server type. Load must run before
''' Shown, because Shown appends the version that Load stored to the title, fills the status bar
''' from session globals and opens the users window. Menu handlers open single-instance child forms,
''' arrange the children or show modal dialogs.
''' </summary>
Public Class mdiMenu

    ''' <summary>
    ''' Holds "Major.Minor.Build". A version of 2.1.7 gives "2.1.7". It is written to
    ''' `ver_instalada` and appended to the title in Shown.
    ''' </summary>
    Dim m_strVersion As String
    ''' <summary>
    ''' Holds the `actualizacion` subfolder of the startup folder, which is stored in
    ''' `version.ruta`.
    ''' </summary>
    Dim m_strVersion1 As String

    ''' <summary>
    ''' Hides the toolbar and every button and separator on it, so the main window opens with no
    ''' toolbar at all.
    ''' </summary>
    Private Sub VisibleMenu()
        tsBarra.Visible = False

        tsmSalir.Image = tsmSalir.Image

        tsbNuevo.Visible = False
        tsbSep1.Visible = False
        tsbGuardar.Visible = False
        tsbSep2.Visible = False
        tsbModificar.Visible = False
        tsbEliminar.Visible = False
        tsbSep3.Visible = False
        tsbBuscar.Visible = False
        tsbSep4.Visible = False
        tsbImprimir.Visible = False
        tsbSep5.Visible = False
        tsbCerrar.Visible = False
    End Sub

    Private Sub ActivarMenuVentana()
        On Error Resume Next
        Dim blnActivado As Boolean = False

        ' Layout and close-all commands are enabled only with two or more children open. With zero
        ' or one child, all five are disabled.
        blnActivado = (Me.MdiChildren.Length > 1)
        tsmCascada.Enabled = blnActivado
        tsmMosaicoHorizontal.Enabled = blnActivado
        tsmMosaicoVertical.Enabled = blnActivado
        tsmOrganizarIcono.Enabled = blnActivado
        tsmCerrarVentana.Enabled = blnActivado
        On Error GoTo 0
    End Sub

    Private Sub DatosBarraEstadoMenu()

        With sstGeneral

            ' Items are looked up by name, so the status strip must contain items with exactly
            ' these names. A missing name makes the lookup return Nothing and setting `Text`
            ' fails.
            .Items.Item("tsbUsuario").Text = g_strNombreUsuario
            .Items.Item("tsbNomCompleto").Text = g_strNombreCompleto
            ' The user's numeric id travels in the `Tag`, not in the visible text.
            .Items.Item("tsbNomCompleto").Tag = g_intIdeUsuario
            .Items.Item("tsbNombreEntidad").Text = g_strNombreEntidad

            .Items.Item("tsbNombrePC").Text = frmInicioSesion2.ConexionA
            .Items.Item("tsbAño").Text = g_intAñoTrabajo

        End With

    End Sub

    Private Sub mdiMenu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors are ignored, so the login form is still closed even if closing the connection
        ' fails.
        On Error Resume Next
        cn.Close()
        frmInicioSesion2.Close()
    End Sub

    ''' <summary>
    ''' Every close asks for confirmation, including Exit from the menu. Answering No cancels it.
    ''' Comparing with `vbNo` works because `DialogResult.No` and `MsgBoxResult.No` share the value
    ''' 7.
    ''' </summary>
    Private Sub mdiMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim resp As MsgBoxResult

        resp = MessageBox.Show("Desea salir de la aplicación?", g_strApp, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If resp = vbNo Then
            e.Cancel = True
        End If

    End Sub

    Private Sub mdiMenu_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A failing resource image is skipped; `On Error GoTo 0` then restores normal errors for
        ' the later steps.
        On Error Resume Next
        tsmUsuarios.Image = My.Resources.usuarios
        tsmUsuariosInhabilitados.Image = My.Resources.usuariosInhabilitados
        tsmProgramas.Image = My.Resources.aplicacion
        tsmOpciones.Image = My.Resources.opciones
        tsmSalir.Image = My.Resources.salir
        On Error GoTo 0

        ' Publishes the toolbar through the shared variable `ts`.
        ts = Me.tsBarra

        VisibleMenu()
        ' Runs before the path step, so the program-16 row is normally created here first. The
        ' path step then takes its UPDATE branch.
        Actualizar_Version()
        eliminarArchivoVersion()
        Actualizalugarinstalacion()
        m_strVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        ' The comparison ignores case, so "SYS" and "Sys" also see the configuration and window
        ' menus.
        If UCase(g_strNombreUsuario) = UCase("sys") Then
            Me.tsmConfiguracion.Visible = True
            Me.tsmVentana.Visible = True
        Else
            Me.tsmConfiguracion.Visible = False
            Me.tsmVentana.Visible = False
        End If

        ' An unrecognised server type leaves the designer's title unchanged.
        Select Case g_strTipoServidor.ToUpper
            Case "SQL SERVER"
                Me.Text = "Seguridad " + "<SQL SERVER>"
            Case "POSTGRESQL"
                Me.Text = "Seguridad " + "<POSTGRES SQL>"
            Case "FIREBIRDSQL"
                Me.Text = "Seguridad " + "<FIREBIRD SQL>"
        End Select

    End Sub

    Private Sub mdiMenu_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DatosBarraEstadoMenu()
        ' With SQL Server and version 2.1.7, the title becomes "Seguridad <SQL SERVER> - Versión:
        ' 2.1.7".
        Me.Text = Me.Text + " - " + "Versión: " + m_strVersion

        ' Opens the users window at startup by calling its menu handler directly.
        tsmUsuarios_Click(tsmUsuarios, New EventArgs())

    End Sub

    Private Sub MainMenu1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MainMenu1.MouseEnter
        ' Window-menu state is refreshed only when the pointer enters the menu strip, not when
        ' children open or close.
        ActivarMenuVentana()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmProgramas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmProgramas.Click
        With frmPrograma
            ' Uses the default form instance. A hidden form is attached and shown, and an open one
            ' just gets focus, so only one copy exists.
            If .Visible = False Then
                .MdiParent = Me
                .Show()
                .Activate()
            Else
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsmUsuarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmUsuarios.Click
        With frmUsuario
            If .Visible = False Then
                .MdiParent = Me
                .Show()
                .Activate()
            Else
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsmOpciones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmOpciones.Click
        With frmOpcion
            If .Visible = False Then
                .MdiParent = Me
                .Show()
                .Activate()
            Else
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsmMosaicoHorizontal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMosaicoHorizontal.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsmMosaicoVertical_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMosaicoVertical.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub tsmCascada_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCascada.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub tsmOrganizarIcono_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmOrganizarIcono.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub tsmCerrarVentana_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCerrarVentana.Click
        ' Each child runs its own closing logic and may cancel its own close.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub tsmAcercaDe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmAcercaDe.Click
        ' Opens as a modal dialog, not as an MDI child.
        frmAbout.ShowDialog()
    End Sub

    Private Sub tsmUsuariosInhabilitados_Click(sender As Object, e As EventArgs) Handles tsmUsuariosInhabilitados.Click
        frmUsuarioInhabilitado.ShowDialog()
    End Sub

    'Crear la RUTA

    Private Sub Actualizalugarinstalacion()
        ' With startup folder `<startup>`, this gives `<startup>\actualizacion`.
        m_strVersion1 = Application.StartupPath() & "\" & "actualizacion"
        On Error GoTo actualizarInteravalos

        'Verificando si la <ruta> esta creada.
        If f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 16 & "'", g_strConexion).Rows.Count = 0 Then
            ' The row is looked up by `ide_programa` 16 through `g_strConexion`, while the write
            ' goes through `cn` inside `g_Tran`.
            g_Tran = cn.BeginTransaction()
            ' Single quotes are doubled so a path containing an apostrophe still forms a valid SQL
            ' literal.
            f_intSQL("INSERT INTO version(ruta) VALUES('" + Replace(m_strVersion1, "'", "''") + "')", cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction()

            f_intSQL("UPDATE version SET ruta ='" & Replace(m_strVersion1, "'", "''") & "' WHERE ide_programa ='" & 16 & "'", cn, g_Tran)

            g_Tran.Commit()
        End If

' Success also falls through to this label. The transaction is rolled back only when `f_blnError`
' returns True.
actualizarInteravalos:
        Dim str As String = ""
        If f_blnError(str) Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

    End Sub

    'Actualizando versión instalada ver_instalada, es la que está instalada. Es la que no ha actualizado.
    Private Sub Actualizar_Version()
        m_strVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        On Error GoTo actualizarInteravalos

        'Verificando si la <versión> esta creada.
        If f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 16 & "'", g_strConexion).Rows.Count = 0 Then
            g_Tran = cn.BeginTransaction()
            ' Creates the program-16 row named 'seguridad' with the running version.
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ver_instalada) VALUES('" & 16 & "','seguridad','" & Me.m_strVersion & "')", cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction()
            ' Overwrites the recorded version on every start, so it always reflects the build that
            ' last ran.
            f_intSQL("UPDATE version SET ver_instalada ='" & Me.m_strVersion & "' WHERE ide_programa ='" & 16 & "'", cn, g_Tran)
            g_Tran.Commit()
        End If

actualizarInteravalos:
        Dim str As String = ""
        If f_blnError(str) Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

    End Sub

    Private Sub BuscarActualizacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click
        Dim resp As MsgBoxResult

        ' Only a Yes answer opens the update window. Unlike the other children, it is shown
        ' without first checking whether it is already visible.
        resp = MsgBox("Desea buscar Actualizaciones?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)
        If resp = vbYes Then
            With frmActualizacion
                .MdiParent = Me
                .Show()
                .Activate()
            End With
        End If
    End Sub
End Class
