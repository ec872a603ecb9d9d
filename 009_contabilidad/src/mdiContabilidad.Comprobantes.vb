' Opens the ledger's voucher lists, budget, configuration and tool windows from the menus and
' toolbar, and reacts to clicks on the status bar. Each voucher handler passes AbrirComprobante a
' type code, a caption and a factory. AbrirComprobante either activates the window already open
' for that code or builds a new MDI child. It writes strCadena before the form is created and Tag
' before it is shown. Other handlers set shared flags such as blnCrearpresupuesto or g_blnEditando
' before opening a modal dialog.
Partial Public Class mdiContabilidad

    ''' <summary>
    ''' Opens the voucher list of one type as an MDI child, or brings forward the one already open: the list reads
    ''' the type from Tag and its title from strCadena, and hands both to its editor.
    ''' </summary>
    Private Sub AbrirComprobante(ByVal Tipo As String, ByVal Titulo As String, ByVal Nuevo As Func(Of Form))
        Dim frmDocsRec As Form
        ' A non-Nothing result only brings that window forward. Nuevo is not called and strCadena
        ' keeps whatever value it last had.
        frmDocsRec = FormularioAbierto(Tipo)
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            ' strCadena is written before Nuevo runs, so it already holds the title when the new
            ' form is built. For example, "Nota Crédito" is stored as "NOTA CRÉDITO".
            strCadena = UCase(Titulo)
            ' The factory is a lambda so no form is built when one is already open. Several codes
            ' share a class, for example frmMovContabilidad, so the Tag set below is what
            ' separates those windows.
            frmDocsRec = Nuevo()
            With frmDocsRec
                ' Tag and MdiParent are assigned before Show, because Show raises Load and the
                ' form must already have both values then.
                .Tag = Tipo
                .MdiParent = Me
                .Show()
                .Activate()
                ' The caption keeps Titulo's original case, while strCadena holds the uppercase
                ' copy.
                .Text = Titulo
            End With
        End If
    End Sub

    Private Sub tsmComprobanteContabilidad_Click(sender As Object, e As EventArgs) Handles tsmComprobanteContabilidad.Click, tsbComprobanteContabilidad.Click
        AbrirComprobante(COMPROBANTE_CONTABILIDAD, "Comprobante de Contabilidad", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmComprobanteDiarioContabilidad_Click(sender As Object, e As EventArgs) Handles tsmComprobanteDiarioContabilidad.Click
        AbrirComprobante(COMPROBANTE_CONTABILIDAD_DIARIO, "Comprobante Diario de Contabilidad", Function() New frmMovContabilidadDiario)
    End Sub

    Private Sub tsmComprobanteEgreso_Click(sender As Object, e As EventArgs) Handles tsmComprobanteEgreso.Click, tsbComprobanteEgreso.Click
        AbrirComprobante(COMPROBANTE_EGRESO, "Comprobante de Egreso", Function() New frmMovContabilidadEgreso)
    End Sub

    Private Sub tsmFacturaCompra_Click(sender As Object, e As EventArgs) Handles tsmFacturaCompra.Click, tsbFacturaCompra.Click
        AbrirComprobante(FACTURA_COMPRA, "Factura de Compra", Function() New frmMovContabilidadFactura)
    End Sub

    Private Sub tsmFacturaVenta_Click(sender As Object, e As EventArgs) Handles tsmFacturaVenta.Click, tsbFacturaVenta.Click
        ' Sales and purchase invoices use the same frmMovContabilidadFactura class. Only
        ' FACTURA_VENTA versus FACTURA_COMPRA in Tag tells them apart.
        AbrirComprobante(FACTURA_VENTA, "Factura de Venta", Function() New frmMovContabilidadFactura)
    End Sub

    Private Sub tsmComprobanteNomina_Click(sender As Object, e As EventArgs) Handles tsmComprobanteNomina.Click, tsbComprobanteNomina.Click
        AbrirComprobante(COMPROBANTE_NOMINA, "Comprobante de Nómina", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmNotaCredito_Click(sender As Object, e As EventArgs) Handles tsmNotaCredito.Click, tsbNotaCredito.Click
        AbrirComprobante(NOTA_CREDITO, "Nota Crédito", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmNotaDebito_Click(sender As Object, e As EventArgs) Handles tsmNotaDebito.Click, tsbNotaDebito.Click
        AbrirComprobante(NOTA_DEBITO, "Nota Débito", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmReciboCaja_Click(sender As Object, e As EventArgs) Handles tsmReciboCaja.Click, tsbReciboCaja.Click
        AbrirComprobante(RECIBO_CAJA, "Recibo de Caja", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmAjusteContable_Click(sender As Object, e As EventArgs) Handles tsmAjusteContable.Click, tsbAjusteContable.Click
        AbrirComprobante(AJUSTE_CONTABLE, "Ajuste Contable", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmAjusteInflacion_Click(sender As Object, e As EventArgs) Handles tsmAjusteInflacion.Click, tsbAjusteInflacion.Click
        AbrirComprobante(AJUSTE_INFLACION, "Ajuste por Inflación", Function() New frmMovContabilidad)
    End Sub

    Private Sub tsmNotaContabilidad_Click(sender As Object, e As EventArgs) Handles tsmNotaContabilidad.Click, tsbNotaContabilidad.Click
        AbrirComprobante(NOTA_CONTABILIDAD, "Nota de Contabilidad", Function() New frmMovContabilidad)
    End Sub

    ''' <summary>The closing voucher's list is the one without the closing-voucher block that the other lists have.</summary>
    Private Sub tsmComprobanteCierre_Click(sender As Object, e As EventArgs) Handles tsmComprobanteCierre.Click, tsbComprobanteCierre.Click
        AbrirComprobante(COMPROBANTE_CIERRE, "Comprobante de Cierre", Function() New frmMovContabilidadSinNumero)
    End Sub

    Private Sub tsmSaldoInicial_Click(sender As Object, e As EventArgs) Handles tsmSaldoInicial.Click, tsbSaldosIniciales.Click
        AbrirComprobante(SALDOS_INICIALES, "Saldos Iniciales", Function() New frmMovContabilidadSaldoInicial)
    End Sub

    ' ---- Budget ----

    Private Sub tsmPresupuesto_Click(sender As Object, e As EventArgs) Handles tsmPresupuesto.Click
        LimpiarSeleccionAno()
        ' blnpresupuesto stays True after the selector closes. Unlike blnCrearpresupuesto below,
        ' it is not reset here.
        blnpresupuesto = True
        frmSeleccionarAno.ShowDialog()
    End Sub

    Private Sub SaldosInicialesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaldosInicialesToolStripMenuItem.Click
        AbrirComprobante(SALDOS_INICIALES_PRE, "Saldos Iniciales de Presupuesto", Function() New frmMovPresupuestoSaldoInicial)
    End Sub

    Private Sub CrearPresupuestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrearPresupuestoToolStripMenuItem.Click
        ' Because ShowDialog blocks until the dialog closes, the flag is True only while
        ' frmCrearPresupuesto is open.
        blnCrearpresupuesto = True
        frmCrearPresupuesto.ShowDialog()
        blnCrearpresupuesto = False
    End Sub

    ' ---- Configuration ----

    Private Sub tsmRetencionFuente_Click(sender As Object, e As EventArgs) Handles tsmRetencionFuente.Click
        ' frmRetencionFuente is the default instance. Repeated clicks reuse the open window, and a
        ' new one is created after it has been closed.
        With frmRetencionFuente
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub ImpuestoCREToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpuestoCREToolStripMenuItem.Click
        With frmCree
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmCuentasTratamientoEspecial_Click(sender As Object, e As EventArgs) Handles tsmCuentasTratamientoEspecial.Click
        ' Shown modally without MdiParent, since an MDI child cannot be shown with ShowDialog.
        frmCuentaTratamientoEspecialRegistro.ShowDialog()
    End Sub

    ''' <summary>The menu registers new sellers: the dialog inserts unless a list opened it to edit.</summary>
    Private Sub RegistroDeVendedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistroDeVendedorToolStripMenuItem.Click
        ' g_blnEditando is shared state. Clearing it on every click keeps a True left by an
        ' earlier edit from making this dialog edit instead of insert.
        g_blnEditando = False
        frmRegistro_vendedor.ShowDialog()
    End Sub

    Private Sub tsmDatosEntidad_Click(sender As Object, e As EventArgs) Handles tsmDatosEntidad.Click
        frmDatosEntidadRegistro.ShowDialog()
    End Sub

    ' ---- Tools and status bar ----

    ''' <summary>
    ''' The user's full name on the status bar opens the same dialog, which changes it; it stays shut where Load
    ''' disabled the menu item.
    ''' </summary>
    Private Sub tsmModificarDatosUsuario_Click(sender As Object, e As EventArgs) Handles tsmModificarDatosUsuario.Click, nom_completo.Click
        ' A disabled menu item raises no Click of its own, but the nom_completo label still does.
        ' This check is what keeps the dialog shut for that label.
        If Not tsmModificarDatosUsuario.Enabled Then Exit Sub
        frmUsuarioSistemaModificar.ShowDialog()
    End Sub

    Private Sub BuscarActualizacionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarActualizacionToolStripMenuItem.Click
        ' Only Yes opens frmActualizacion. No leaves the window unopened.
        If MsgBox("Desea buscar Actualizaciones?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.Yes Then
            With frmActualizacion
                .MdiParent = Me
                .Show()
                .Activate()
            End With
        End If
    End Sub

    ''' <summary>
    ''' A click on the status bar shows the session again: a selector may have changed the working year
    ''' (g_intAñoActual) after Shown wrote it.
    ''' </summary>
    Private Sub stb_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles stb.ItemClicked
        ' The Shown handler is called directly with EventArgs.Empty, so everything it does runs
        ' again on each status bar click, not only the year display.
        mdiContabilidad_Shown(Me, EventArgs.Empty)
    End Sub
End Class
