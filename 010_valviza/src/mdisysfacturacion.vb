''' <summary>
''' Runs as the MDI main window that hosts the rest of the application. Load hands its toolbar
''' tsBarra to the shared ts before hiding it, so child forms show and hide the same bar. It then
''' copies the working year and reads entity and currency settings from the first row of
''' configuracion and of Moneda into globals. Shown runs after Load and writes those globals into
''' the status bar. Menu clicks either open a form as an MDI child through Abrir or show it as a
''' modal dialog, and closing asks for confirmation before the connection and the login form are
''' closed.
''' </summary>
Public Class mdisysfacturacion

    ''' <summary>
    ''' The children add their own buttons to ts while they are active; the bar stays hidden until then.
    ''' </summary>
    Private Sub VisibleMenu()
        tsBarra.Visible = False
        ' If the image list has no "salir" key, the lookup returns Nothing and the menu item is
        ' left without an icon.
        tsmSalir.Image = img.Images("salir")
    End Sub

    Private Sub mdisysfacturacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EstablecerCulturaRegionalColombia()
        ' ts must point at tsBarra before VisibleMenu runs and before any child is activated,
        ' because the children set ts.Visible to show the bar.
        ts = tsBarra
        VisibleMenu()
        ' The children read the working year under this name; the login chose it.
        g_intAñoTrabajo = g_intAñoProcesar
        ' Both reads happen in Load, before Shown, so g_strNombreEntidad is already filled when
        ' Shown writes it to the status bar.
        DatosEntidad()
        moneda()
    End Sub

    Private Sub mdisysfacturacion_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With stb
            ' Items are looked up by name, so if a name is missing the lookup gives Nothing and
            ' setting Text throws.
            .Items("usuario").Text = g_strNombreUsuario
            .Items("nom_completo").Text = g_strNombreCompleto
            .Items("entidad").Text = g_strNombreEntidad
            .Items("año").Text = "Año: " & g_intAñoTrabajo
        End With
    End Sub

    ''' <summary>
    ''' Only the first row of configuracion is read.
    ''' </summary>
    Private Sub DatosEntidad()
        Dim m_dtDatos As DataTable

        m_dtDatos = f_dtDataTable("SELECT * FROM configuracion", g_strConexion)
        ' An empty configuracion table leaves every global below at whatever value it already had.
        If m_dtDatos.Rows.Count > 0 Then
            With m_dtDatos.Rows(0)
                ' ToString turns a DBNull field into an empty string, so a null column fills its
                ' global without failing.
                g_strNombreEntidad = .Item("nom_entidad").ToString
                g_strInformacion = .Item("dat_entidad").ToString
                g_strnit = .Item("nit_entidad").ToString
                g_strCodigoEntidad = .Item("cod_entidad").ToString
                g_strnormaniif = .Item("norma_niif").ToString
                g_strtipodian = .Item("fax_entidad").ToString
                g_strdireccion = .Item("dir_entidad").ToString
                g_strtelefono = .Item("tel_entidad").ToString
                g_strcorreo = .Item("correo").ToString
                g_strurldian = .Item("urldian1").ToString
                g_strurlapi = .Item("urldian2").ToString
                g_strtoken = .Item("token").ToString
                g_strprefijo = .Item("prefijo").ToString
                g_strprefijopos = .Item("prefijop").ToString
                g_strprefijodocs = .Item("prefijod").ToString
                g_strnumeracion = .Item("numeracion").ToString
                g_stridesetpruebas = .Item("ide_setpruebas").ToString
                g_stridesetpruebaspos = .Item("ide_setpruebaspos").ToString
                g_stridesetpruebasni = .Item("ide_setpruebasni").ToString
                g_strclavesoft = .Item("ide_software").ToString
                g_strResolucionFacturacion = .Item("resolucion_facturacion").ToString
                g_strResolucionFacturacionp = .Item("resolucion_valviza").ToString
                g_strResolucionFacturaciond = .Item("resolucion_facturaciond").ToString
                g_strDescargarInventario = .Item("des_inventario").ToString
                g_strdian = .Item("dian").ToString
            End With
        End If
        ' The table is closed whether or not a row was found.
        dtCerrar(m_dtDatos)
    End Sub

    Private Sub moneda()
        Dim m_dtDatos As DataTable

        m_dtDatos = f_dtDataTable("SELECT * FROM Moneda", g_strConexion)
        If m_dtDatos.Rows.Count > 0 Then
            ' Only the first Moneda row is used, and it fills both currency names from nom_moneda
            ' and nom_moneda1.
            monedapais = m_dtDatos.Rows(0)("nom_moneda").ToString
            monedapais1 = m_dtDatos.Rows(0)("nom_moneda1").ToString
        End If
        dtCerrar(m_dtDatos)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub mdisysfacturacion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including the one tsmSalir_Click starts, passes through this prompt;
        ' answering No cancels it and the application stays open.
        If MsgBox("Desea salir de la aplicación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then e.Cancel = True
    End Sub

    Private Sub mdisysfacturacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors are ignored so that a failing cn.Close still lets the login form be closed.
        On Error Resume Next
        cn.Close()
        frmInicioSesion.Close()
    End Sub

    Private Sub Abrir(ByVal frm As Form)
        With frm
            ' MdiParent is set before Show so the form opens inside this window, and Activate
            ' brings it to the front when it was already open.
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmClientes_Click(sender As Object, e As EventArgs) Handles tsmClientes.Click
        Abrir(frmClientes)
    End Sub

    Private Sub tsmBonos_Click(sender As Object, e As EventArgs) Handles tsmBonos.Click
        Abrir(frmbono)
    End Sub

    Private Sub tsmActualizarClientes_Click(sender As Object, e As EventArgs) Handles tsmActualizarClientes.Click
        ' Shown modally and outside the MDI area, so the menu is blocked until the dialog closes.
        frmArticuloActualizarCodigo.ShowDialog()
    End Sub

    Private Sub tsmCotizacion_Click(sender As Object, e As EventArgs) Handles tsmCotizacion.Click
        Abrir(frmMovimientosCotizacion)
    End Sub

    Private Sub tsmPedido_Click(sender As Object, e As EventArgs) Handles tsmPedido.Click
        Abrir(frmMovimientosCotizacionp)
    End Sub

    Private Sub tsmRemision_Click(sender As Object, e As EventArgs) Handles tsmRemision.Click
        Abrir(frmMovimientosRemision)
    End Sub

    Private Sub tsmEliminarRemision_Click(sender As Object, e As EventArgs) Handles tsmEliminarRemision.Click
        frmMovimientosremicionEliminar.ShowDialog()
    End Sub

    Private Sub tsmEliminarFactura_Click(sender As Object, e As EventArgs) Handles tsmEliminarFactura.Click
        frmMovimientosValviZaliminar.ShowDialog()
    End Sub

    Private Sub tsmDian_Click(sender As Object, e As EventArgs) Handles tsmDian.Click
        Abrir(frmdian)
    End Sub

    Private Sub tsmResolucion_Click(sender As Object, e As EventArgs) Handles tsmResolucion.Click
        frmresolucion.ShowDialog()
    End Sub

    Private Sub tsmParqueadero_Click(sender As Object, e As EventArgs) Handles tsmParqueadero.Click
        Abrir(frmparqueadero)
    End Sub

    Private Sub tsmConfiguracionParqueadero_Click(sender As Object, e As EventArgs) Handles tsmConfiguracionParqueadero.Click
        ' The form inserts the single configuration row (codigo '1') or, once it exists, updates it.
        g_blnEditando = f_blnEncontrado("alm_parqueadero_conf", "codigo='1'", "codigo", g_strConexion)
        frmconfiguracion.ShowDialog()
    End Sub

    Private Sub tsmServicioRegistro_Click(sender As Object, e As EventArgs) Handles tsmServicioRegistro.Click
        ' Cleared before the dialog opens so it does not start with an editing state left by
        ' another dialog, such as the parking configuration.
        g_blnEditando = False
        frmServicioRegistro.ShowDialog()
    End Sub

    Private Sub tsmServicioContabilidad_Click(sender As Object, e As EventArgs) Handles tsmServicioContabilidad.Click
        Abrir(frmServicioTipoEgresoContabilidad)
    End Sub

    Private Sub tsmReporteCotizacion_Click(sender As Object, e As EventArgs) Handles tsmReporteCotizacion.Click
        frmReporteCotizacion.ShowDialog()
    End Sub

    Private Sub tsmReportePedido_Click(sender As Object, e As EventArgs) Handles tsmReportePedido.Click
        frmReporteCotizacionp.ShowDialog()
    End Sub

    Private Sub tsmReporteRemision_Click(sender As Object, e As EventArgs) Handles tsmReporteRemision.Click
        frmReporteRemision.ShowDialog()
    End Sub

    Private Sub tsmReporteFacturacion_Click(sender As Object, e As EventArgs) Handles tsmReporteFacturacion.Click
        frmReporteFacturacion.ShowDialog()
    End Sub

    Private Sub tsmReporteListaPrecio_Click(sender As Object, e As EventArgs) Handles tsmReporteListaPrecio.Click
        frmReporteListaPrecio.ShowDialog()
    End Sub

    Private Sub tsmReporteExistencias_Click(sender As Object, e As EventArgs) Handles tsmReporteExistencias.Click
        frmReporteExistencias.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reportes > Facturación > Exportar csv (Procedimientos.ImprimirReporte) fills dgvfactura and, last, removes its
    ''' first column (the invoice number it groups an invoice's lines by): the rows left are then written out, and
    ''' the column goes back for the next export.
    ''' </summary>
    Private Sub dgvfactura_ColumnRemoved(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgvfactura.ColumnRemoved
        ' An empty grid skips the export, but the column is put back either way; inserting it at
        ' index 0 makes it the first column again, so the next export removes the same one.
        If dgvfactura.RowCount > 0 Then f_blnExportarXMLExcel2003(dgvfactura, "Facturacion")
        dgvfactura.Columns.Insert(0, e.Column)
    End Sub

    Private Sub tsmCascada_Click(sender As Object, e As EventArgs) Handles tsmCascada.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub tsmMosaicoVertical_Click(sender As Object, e As EventArgs) Handles tsmMosaicoVertical.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub tsmMosaicoHorizontal_Click(sender As Object, e As EventArgs) Handles tsmMosaicoHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsmCerrarTodo_Click(sender As Object, e As EventArgs) Handles tsmCerrarTodo.Click
        ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
        ' iteration; a child that cancels its own close stays open.
        For Each f As Form In Me.MdiChildren
            f.Close()
        Next
    End Sub

End Class
