''' <summary>
''' Acts as the MDI parent window: on load it reads the entity data from the configuracion table
''' into globals and the status bar, then writes the installed version and the install folder into
''' the program's row of the version table. Menu items open child forms inside this window. The
''' window-arrangement items are re-enabled each time that menu opens, and only when two or more
''' children exist. Closing needs a Yes in FormClosing, after which FormClosed closes cn and
''' frmInicioSesion2. m_strVersion is scratch state shared by Actualizar_Version and
''' Actualizalugarinstalacion.
''' </summary>
Public Class mdiMenu

    ''' <summary>
    ''' Holds a dotted version string in Actualizar_Version and a folder path in
    ''' Actualizalugarinstalacion, and each of them overwrites it before use.
    ''' </summary>
    Dim m_strVersion As String


    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer caption is already set and is extended
        ' rather than replaced.
        Me.Text = Me.Text & " - versión " & pg.VersionPrograma("V")
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Errors are ignored so that a failure while closing cn still lets frmInicioSesion2 be
        ' closed, and GoTo 0 then restores normal error raising.
        On Error Resume Next
        cn.Close()
        frmInicioSesion2.Close()
        On Error GoTo 0

    End Sub

    Private Sub VisibleMenu()

        tsBarra.Visible = False
    End Sub

    Private Sub ActivarMenuVentana()

        On Error Resume Next
        Dim blnActivar As Boolean = False

        ' With zero or one child there is nothing to arrange, so all five items are disabled. For
        ' example, two open children enable them.
        blnActivar = MdiChildren.Length >= 2

        tsmCascada.Enabled = blnActivar
        tsmMosaicoHorizontal.Enabled = blnActivar
        tsmMosaicoVertical.Enabled = blnActivar
        tsmOrganizarIcono.Enabled = blnActivar
        tsmCerrarVentana.Enabled = blnActivar

        On Error GoTo 0

    End Sub

    Private Sub Actualizar_Version()
        m_strVersion = My.Application.Info.Version.Major & "." & _
                      My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        '---Actualizar versión
        On Error GoTo Err_Handler
        ' Inserts the row the first time this program runs and afterwards only updates
        ' ver_instalada, so when the row is written only through this branch it is never
        ' duplicated.
        If SqlS.f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & enumProgramas.Talento_humano & "'", g_strConexion).Rows.Count = 0 Then
            g_Tran = cn.BeginTransaction
            SqlS.f_intSQL("INSERT INTO version(ide_programa, nom_programa, ver_instalada) " _
                          & "VALUES('" & enumProgramas.Talento_humano & "','Talento Humano','" & m_strVersion & "')", cn, g_Tran)
            g_Tran.Commit()

        Else
            g_Tran = cn.BeginTransaction
            SqlS.f_intSQL("UPDATE version SET ver_instalada ='" & m_strVersion & "'" _
                      & " WHERE ide_programa ='" & enumProgramas.Talento_humano & "'", cn, g_Tran)
            g_Tran.Commit()

        End If

' Reached both after an error and by falling through after a commit. When f_blnError returns True,
' g_Tran is passed to SqlS.DeshacerTransaccion.
Err_Handler:
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)

    End Sub

    Private Sub DatosBarraEstadoMenu()

        Dim mstSeparador As String = " >>"
        Dim strPC As String

        ' The comparison ignores case. A computer PC01 against server SRV shows "PC01 >>SRV",
        ' while equal names show "Conexión Local".
        If SystemInformation.ComputerName.ToUpper <> Red.g_strNombreServidor.ToUpper Then
            strPC = SystemInformation.ComputerName.ToUpper & mstSeparador & Red.g_strNombreServidor.ToUpper
        Else
            strPC = "Conexión Local"
        End If

        With sstGeneral
            .Items("tsbUsuario").Text = g_strNombreUsuario
            .Items("tsbNomCompleto").Text = g_strNombreCompleto
            ' The Tag keeps the user id next to the displayed full name.
            .Items("tsbNomCompleto").Tag = g_intIdeUsuario

            .Items("tsbNombreEntidad").Text = g_strNombreEntidad

            .Items("tsbNombrePC").Text = strPC & " (" & g_strBaseDatos & ")"
            .Items("tsbAño").Text = g_intAñoActual

        End With

    End Sub

    Private Sub DatosEntidad()

        Dim strNit As String
        Dim strTel_ent As String
        Dim strFax As String
        Dim strDir As String

        ' Only the first row of configuracion is used. When the table is empty, no global and no
        ' status-bar text changes.
        With SqlS.f_dtDataTable("SELECT * FROM configuracion", g_strConexion)

            If .Rows.Count <> 0 Then

                If pg.f_strNulo(.Rows(0).Item("tel_entidad")) <> "" Then
                    strTel_ent = " Teléfono: " & pg.f_strNulo(.Rows(0).Item("tel_entidad"))
                Else
                    strTel_ent = ""
                End If
                If pg.f_strNulo(.Rows(0).Item("fax_entidad")) <> "" Then
                    strFax = " Fax: " & pg.f_strNulo(.Rows(0).Item("fax_entidad"))
                Else
                    strFax = ""
                End If
                If pg.f_strNulo(.Rows(0).Item("dir_entidad")) <> "" Then
                    strDir = " " & pg.f_strNulo(.Rows(0).Item("dir_entidad"))
                Else
                    strDir = ""
                End If

                ' Each part carries its own label only when it is non-empty, so NIT 900 with only
                ' a fax 555 gives "N.I.T.: 900 Fax: 555" with no empty labels.
                If pg.f_strNulo(.Rows(0).Item("nit_entidad")) <> "" Then
                    strNit = "N.I.T.: " & pg.f_strNulo(.Rows(0).Item("nit_entidad"))
                Else
                    strNit = ""
                End If
                strNit = strNit & strTel_ent
                strNit = strNit & strFax
                strNit = strNit & strDir

                g_strNombreEntidad = .Rows(0).Item("nom_entidad")

                ' g_strInformacion receives the joined NIT, phone, fax and address text built
                ' above.
                g_strInformacion = strNit

                ' Refreshes the status bar so that the newly read entity name appears at once.
                DatosBarraEstadoMenu()

            End If

        End With

    End Sub

    Private Sub tsmMosaicoHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMosaicoHorizontal.Click

        LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsmMosaicoVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMosaicoVertical.Click

        LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Private Sub tsmCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCascada.Click

        LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    Private Sub tsmOrganizarIcono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOrganizarIcono.Click

        LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Private Sub tsmCerrarVentana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrarVentana.Click

        Dim objFormulario As Form

        ' Asks each child to close in turn, and a child that cancels its own closing stays open.
        For Each objFormulario In MdiChildren
            objFormulario.Close()
        Next
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sets the culture first, then loads the entity data into the globals and the status bar.
        EstablecerCulturaRegionalColombia()
        DatosEntidad()

        ' A missing image resource only leaves tsmSalir without an icon instead of aborting the
        ' load.
        On Error Resume Next
        tsmSalir.Image = My.Resources.salir24
        On Error GoTo 0
        ts = tsBarra 'barra de herramientas local

        VisibleMenu()

        ' m_strVersion is reassigned at the start of both following methods, so neither reads the
        ' other's value. Actualizar_Version runs first: it creates the version row of the program when missing,
        ' so that Actualizalugarinstalacion stores the install folder in that row.
        Version.eliminarArchivoVersion()
        Actualizar_Version()
        Actualizalugarinstalacion()

    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Fills the status bar again once the window is visible, which also covers the case where
        ' an empty configuracion table made DatosEntidad skip it.
        DatosBarraEstadoMenu()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim res As MsgBoxResult

        res = MsgBox("Desea salir de la aplicación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)
        ' Answering No cancels every kind of close, from tsmSalir or from the window frame. Yes
        ' lets FormClosed run.
        If res = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    Private Sub mnuModificarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModificarUsuario.Click
        frmUsuarioSistemaModificar.ShowDialog()
    End Sub

    Private Sub AcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDe.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies six columns of the first configuracion row into globals. Any error jumps to
    ''' Err_Handler, whose f_blnError branch has an empty body.
    ''' </summary>
    Private Sub CargarInformacionEntidad()

        Dim strSQL As String

        On Error GoTo Err_Handler

        strSQL = "SELECT * FROM configuracion "


        With SqlS.f_dtDataTable(strSQL, g_strConexion)
            If .Rows.Count > 0 Then
                g_strNombreEntidad = .Rows(0).Item("nom_entidad")
                g_strInformacion = .Rows(0).Item("dat_entidad")
                g_strCodigoDepartamento = .Rows(0).Item("codigo_departamento")
                g_strNombreDepartamento = .Rows(0).Item("nom_departamento")
                g_strCodigoMunicipio = .Rows(0).Item("codigo_municipio")
                g_strNombreMunicipio = .Rows(0).Item("nom_municipio")
            End If
        End With

Err_Handler:
        If f_blnError() Then

        End If
    End Sub

    Private Sub tsmPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPersonal.Click

        ' Uses the default instance, so repeated clicks reuse the same form, and setting MdiParent
        ' before Show places it inside this window.
        With frmPersonal
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmAsignacionLaboral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAsignacionLaboral.Click

        With frmAsignacionLaboral
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmSeccionPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSeccionPersonal.Click


        With frmSeccion
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmReconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReconectar.Click

        ' Closing with errors ignored means an already closed cn does not stop the reopen, while
        ' errors from Open go to Err_Handler and skip the success message.
        On Error Resume Next
        cn.Close()
        On Error GoTo 0

        On Error GoTo Err_Handler
        cn.Open()

        MessageBox.Show("Conexión reestablecida.", g_strApp, MessageBoxButtons.OK, _
        MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)


' Also reached by falling through after the success message, and f_blnError decides whether
' anything is reported.
Err_Handler:
        If f_blnError() Then

        End If
    End Sub

    Private Sub tmsRefrescarDatosEntidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmsRefrescarDatosEntidad.Click

        ' Re-reads configuracion so that edits made elsewhere reach the globals and the status bar
        ' without restarting.
        DatosEntidad()
    End Sub

    Private Sub tsmActivarTerceroNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmActivarTerceroNomina.Click

        With frmActivaTerceroNomina
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsbLinkSyS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLinkSyS.Click
        ' Hands the button's text to the shell, so that text must be something the shell can open.
        Process.Start(tsbLinkSyS.Text)
    End Sub

    Private Sub tsmVentana_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmVentana.DropDownOpening
        ' Re-evaluated on every opening because children may have been opened or closed since the
        ' last time.
        ActivarMenuVentana()
    End Sub

    Private Sub BuscarActualizacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click

        Dim result As MsgBoxResult
        result = MsgBox("Desea buscar Actualizaciones?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)

        If result = MsgBoxResult.Yes Then

            ' The update form is only shown after a Yes, and it opens as a child of this window.
            With frmActualizacion
                .MdiParent = Me
                .Show()
                .Activate()
            End With

        End If
    End Sub

    Private Sub Actualizalugarinstalacion()

        ' Reuses m_strVersion for the folder: a startup path X gives "X\actualizacion".
        m_strVersion = System.Windows.Forms.Application.StartupPath & "\actualizacion"

        '---Actualizar versión
        On Error GoTo Err_Handler
        ' Creates the row when it is missing, so the path is stored even when Actualizar_Version
        ' could not insert the row.
        If SqlS.f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & enumProgramas.Talento_humano & "'", g_strConexion).Rows.Count = 0 Then
            g_Tran = cn.BeginTransaction
            ' Doubling single quotes keeps the path a single SQL literal, so a folder a'b is
            ' written as a''b.
            SqlS.f_intSQL("INSERT INTO version(ide_programa, nom_programa, ruta) " _
                          & "VALUES('" & enumProgramas.Talento_humano & "','Talento Humano','" & Replace(m_strVersion, "'", "''") & "')", cn, g_Tran)
            g_Tran.Commit()

        Else
            g_Tran = cn.BeginTransaction
            SqlS.f_intSQL("UPDATE version SET ruta ='" & Replace(m_strVersion, "'", "''") & "'" _
                      & " WHERE ide_programa ='" & enumProgramas.Talento_humano & "'", cn, g_Tran)
            g_Tran.Commit()

        End If

Err_Handler:
        ' As in Actualizar_Version, g_Tran is rolled back only when f_blnError reports an error.
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
End Class
