' Acts as the accounting application's main MDI window: on load it sets up culture, toolbar,
' version and currency. It then reads the entity configuration into global variables and enables
' or disables menus from them. Shown later copies those globals into the status bar, so Load's
' DatosEntidad must have run first. Menu handlers either host child forms inside this window or
' set flag fields on shared dialogs before opening them modally. Closing asks for confirmation,
' then closes the shared connection and the login form.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class mdiContabilidad
    Inherits System.Windows.Forms.Form

    Private Sub VisibleMenu()
        Me.tsBarra.Visible = False

        Me.tsmSalir.Image = Me.tsmSalir.Image
    End Sub
    Private Sub mdiContabilidad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resume Next lets each shutdown step run even if closing the connection raises an error.
        On Error Resume Next
        cn.Close()

        frmInicioSesion2.Close()

    End Sub

    Private Sub mdiContabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The global ts is pointed at the toolbar before VisibleMenu hides it, so other code
        ' reaching the toolbar through ts sees the same hidden control.
        EstablecerCulturaRegionalColombia()
        ts = tsBarra
        VisibleMenu()
        Call Version.eliminarArchivoVersion()
        Call moneda()
        ' The icon lookup in the shared image list may fail; errors are ignored only for that
        ' line, and GoTo 0 restores normal error raising for the calls that follow.
        On Error Resume Next

        Me.tsmSalir.Image = frmImg.img.Images("salir")
        On Error GoTo 0

        Actualizalugarinstalacion()
        Call Actualizar_Version()
        Call DatosEntidad()
        ' For the entity named "EMPRESA DE EJEMPLO", the option to modify user data is disabled.
        If g_strNombreEntidad = "EMPRESA DE EJEMPLO" Then
            tsmModificarDatosUsuario.Enabled = False
        End If

    End Sub

    Private Sub DatosEntidad()
        ' Any error jumps to fin, and the normal path also falls through to fin, so f_blnError is
        ' called with an empty message either way.
        On Error GoTo fin

        Dim rs As DataTable
        Dim strSql As String
        strSql = "SELECT * FROM configuracion"
        rs = f_dtDataTable(strSql, g_strConexion)

        With rs
            ' Only the first configuration row is read; with zero rows the globals keep whatever
            ' values they already held.
            If .Rows.Count <> 0 Then
                g_strNombreEntidad = .Rows(0).Item("Nom_Entidad")
                g_strInformacion = .Rows(0).Item("Nit_Entidad")
                g_strNitAlcalde = .Rows(0).Item("Nit_Alcalde")
                g_strNombreGerente = .Rows(0).Item("Nom_Alcalde")
                g_strCargoGerente = .Rows(0).Item("Car_Alcalde")

                g_strNitTesorero = .Rows(0).Item("Nit_Tesorero")
                g_strNombreTesorero = .Rows(0).Item("Nom_Tesorero")
                g_strCargoTesorero = .Rows(0).Item("Car_Tesorero")

                g_strMunicipio = .Rows(0).Item("Nom_Municipio")
                g_strCodigoEntidad = .Rows(0).Item("cod_entidad")
                g_strnormaniif = .Rows(0).Item("norma_niif")
                ' The dependency code is not read from the table; it is always set to "0".
                g_strCodigoDependencia = "0"
            End If

            ' f_licencia is called whether or not a row was found, using the name and NIT globals
            ' as they stand.
            f_licencia(g_strNombreEntidad, g_strInformacion)
        End With

fin:
        Dim strMsgError As String = ""
        f_blnError(strMsgError)
    End Sub

    Private Sub mdiContabilidad_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Panels are looked up by key, so these strings must match the keys given to the status
        ' bar items.
        With Me.stb
            .Items("usuario").Text = g_strNombreUsuario
            .Items("nom_completo").Text = g_strNombreCompleto
            .Items("año").Text = "Año: " & g_intAñoActual
            .Items("entidad").Text = g_strNombreEntidad
            .Items("nom_caja").Text = "Versión " & m_strVersion
        End With
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click, tsbSalir.Click
        Me.Close()

    End Sub

    Private Sub mdiContabilidad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No cancels the close, so FormClosed does not run and the connection stays
        ' open; this also covers closes started by tsmSalir.
        If MsgBox("Desea salir de la aplicación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    Private Sub tsmCerrarVentana_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrarVentana.Click
        ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
        ' enumeration.
        For Each frm As Form In Me.MdiChildren
            frm.Close()
        Next
    End Sub

    Public Sub New()

        ' La llamada es necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If (g_strnormaniif = "N") Then
            Me.MomovimientoniifToolStripMenuItem.Enabled = False
            Me.TipoDeMovimientoContableNIIFToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub tsmSocios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSocios.Click
        ' The default instance is re-parented and shown each time; Activate brings it to the front
        ' if it is already open.
        With frmTercero
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub mnuHerramientaReconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerramientaReconectar.Click
        ' Close errors are ignored, then the handler switches to fin. If Open fails, the success
        ' message is skipped.
        On Error Resume Next
        cn.Close()
        On Error GoTo 0
        On Error GoTo fin

        cn.Open()

        MsgBox("Conexión reestablecida. ", MsgBoxStyle.Information, g_strApp)

fin:
        Dim strMsgError As String = ""
        f_blnError(strMsgError)
    End Sub

    Private Sub tsmMosaicoHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMosaicoHorizontal.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsmMosaicoVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMosaicoVertical.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub tsmCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCascada.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub tsmOrganizarIcono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOrganizarIcono.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click

        frmAbout1.ShowDialog()
    End Sub

    Private Sub tsmAuxiliaresEntreFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxiliaresEntreFechas.Click
        ' The flag on the shared frmRangos instance selects which report the dialog produces
        ' before it is shown modally.
        frmRangos.blnImpAuxiliaresConta = True
        frmRangos.ShowDialog()
    End Sub

    Private Sub tsmAuxiliaresDiariosCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxiliaresDiariosCaja.Click
        frmRangos.blnImpAuxIngCaja = True
        frmRangos.ShowDialog()
    End Sub

    Private Sub tsmAuxiliarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxiliarCuenta.Click
        frmRangosCuenta.blnImpAuxiliarCuenta = True
        frmRangosCuenta.ShowDialog()
    End Sub

    Private Sub tsmAuxiliaresDeTerceros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxiliaresDeTerceros.Click
        frmAuxiliarTercero.ShowDialog()
    End Sub

    Private Sub tsmAuxiliarBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxiliarBancos.Click
        frmRangosCuenta.blnImpAuxiliarBancos = True
        frmRangosCuenta.ShowDialog()
    End Sub

    Private Sub tsmBalanceGeneralResumen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBalanceGeneralResumen.Click
        ' Each entry to the year-selection dialog calls LimpiarSeleccionAno before setting its own
        ' flags, then opens the shared frmSeleccionarAno modally.
        LimpiarSeleccionAno()
        blnBalanceGeneralRes = True
        frmSeleccionarAno.blnImpBalanceGralRes = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmPlanContable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPlanContable.Click, tsmPlanContable.Click
        LimpiarSeleccionAno()
        ' The balance, cuadre, PG and presupuesto flags are cleared explicitly and blnplancontable
        ' is set.
        blnBalanceGeneralVeri = False
        blnBalanceCuadre = False
        blnEstadoPG = False
        blnplancontable = True
        blnpresupuesto = False
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmConciliacionBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConciliacionBancos.Click, tsmConciliacionBancos.Click
        LimpiarSeleccionAno()
        blnConciliacionCheque = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub tsmCrearAño_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCrearAñoContable.Click, tsmTrasladorSaldosCierre.Click
        ' One handler serves two menu items and tells them apart by Name. For example,
        ' tsmTrasladorSaldosCierre sets blnTrasladarSaldos. Any other name sets no flag, but the
        ' dialog still opens.
        Select Case (CType(sender, ToolStripMenuItem).Name)
            Case "tsmCrearAñoContable"
                blnCrearPlanContable = True
            Case "tsmTrasladorSaldosCierre"
                blnTrasladarSaldos = True
        End Select
        frmCrearPlanContable.ShowDialog()
    End Sub

    Private Sub tsmTipoMovimientoContable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTipoMovimientoContable.Click
        ' Like frmTercero, the movement-type form is hosted as an MDI child and brought to the
        ' front.
        With frmTipoMovimientoContable
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

End Class
