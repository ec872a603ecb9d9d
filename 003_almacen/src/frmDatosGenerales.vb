' Builds a warehouse settings form that, when constructed, fills every tercero and cargo drop-down
' from the database and then shows the values currently stored. The steps run in a fixed order:
' the designer creates the controls, each catalog combo is filled, and only then are stored
' selections searched for in those combos. Numbering fields and the Certifica, Prepara and Elabora
' signer choices come from the first row of view_alm_configuracion. Account codes and names come
' from the first row of the alm_configuracion table. Every query uses the shared connection string
' g_strConexion, and a query that returns no rows leaves its controls as the designer created
' them.
Partial Public Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All loading happens inside the constructor, so each new instance runs thirty-six catalog
    ''' fills and two configuration queries before the form can be shown. No Try block appears here,
    ''' so any error raised by these calls goes to the code that creates the form.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Holds both configuration reads in turn; the second assignment replaces the first table,
        ' which nothing uses after the view values are copied out.
        Dim dtTabla As DataTable
        'Catalogos
        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroCertificaOrdenCompra, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoCertificaOrdenCompra, g_strConexion, -1)

        ' Same pair of catalog queries for the Prepara role. All eighteen pairs differ only in
        ' their target combos, so a change to the catalog query or its arguments has to be
        ' repeated in every pair.
        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroPreparaOrdenCompra, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoPreparaOrdenCompra, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroElaboraOrdenCompra, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoElaboraOrdenCompra, g_strConexion, -1)

        ' From here the pairs cover the Ingreso, Egreso, Cotizacion, Remision and Factura
        ' documents, always in the Certifica, Prepara, Elabora order used for OrdenCompra.
        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroCertificaOrdenIngreso, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoCertificaOrdenIngreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroPreparaOrdenIngreso, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoPreparaOrdenIngreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroElaboraOrdenIngreso, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoElaboraOrdenIngreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroCertificaOrdenEgreso, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoCertificaOrdenEgreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroPreparaOrdenEgreso, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoPreparaOrdenEgreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroElaboraOrdenEgreso, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoElaboraOrdenEgreso, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroCertificaCotizacion, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoCertificaCotizacion, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroPreparaCotizacion, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoPreparaCotizacion, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroElaboraCotizacion, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoElaboraCotizacion, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroCertificaRemision, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoCertificaRemision, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroPreparaRemision, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoPreparaRemision, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroElaboraRemision, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoElaboraRemision, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroCertificaFactura, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoCertificaFactura, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroPreparaFactura, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoPreparaFactura, g_strConexion, -1)

        Call SqlS.LlenarObjeto("tercero", "replace(nom_ter,'*','')", "cod_ter", "", "nom_ter", cboTerceroElaboraFactura, g_strConexion, -1)
        Call SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargoElaboraFactura, g_strConexion, -1)

        ' The view supplies the document counters and the stored signer selections, held as names
        ' rather than codes. Only Rows(0) is read, so extra rows are ignored. With no rows, every
        ' text box below stays blank and no combo gets a stored selection from this code.
        dtTabla = SqlS.f_dtDataTable("SELECT * FROM view_alm_configuracion ", g_strConexion)
        'Carga de los valores 
        If dtTabla.Rows.Count > 0 Then
            ' ToString on a DBNull column gives an empty string, so a null counter shows as a
            ' blank box instead of raising an error.
            txtNumeroOrdenCompra.Text = dtTabla.Rows(0)("num_orden_compra").ToString
            txtNumeroOrdenIngreso.Text = dtTabla.Rows(0)("num_ingreso").ToString
            txtNumeroOrdenEgreso.Text = dtTabla.Rows(0)("num_egreso").ToString
            txtNumeroCotizacion.Text = dtTabla.Rows(0)("num_cotizacion").ToString
            txtNumeroRemision.Text = dtTabla.Rows(0)("num_remision").ToString
            txtNumeroFactura.Text = dtTabla.Rows(0)("num_factura").ToString
            ' The counters from num_electronica through num_nominanota have no Certifica, Prepara
            ' or Elabora combos filled in this constructor. Only their numbers are loaded.
            txtNumeroFacturae.Text = dtTabla.Rows(0)("num_electronica").ToString
            txtnumerocredito.Text = dtTabla.Rows(0)("num_notac").ToString
            txtnumerodebito.Text = dtTabla.Rows(0)("num_notad").ToString
            txtnumerosoporte.Text = dtTabla.Rows(0)("num_soporte").ToString
            txtnumeronomina.Text = dtTabla.Rows(0)("num_nomina").ToString
            txtnumeronominanotas.Text = dtTabla.Rows(0)("num_nominanota").ToString

            ' Each stored name passes through f_strNulo before f_intEncontrarCombo searches the
            ' combo filled earlier for it. The search can only work against the lists built from
            ' nom_ter and nom_cargo, so those catalog fills must run first. Whatever
            ' f_intEncontrarCombo returns is discarded here.
            f_intEncontrarCombo(cboTerceroCertificaOrdenCompra, f_strNulo(dtTabla.Rows(0)("nom_tercero_certifica_orden_compra")))
            f_intEncontrarCombo(cboCargoCertificaOrdenCompra, f_strNulo(dtTabla.Rows(0)("nom_cargo_certifica_orden_compra")))
            f_intEncontrarCombo(cboTerceroPreparaOrdenCompra, f_strNulo(dtTabla.Rows(0)("nom_tercero_prepara_orden_compra")))
            f_intEncontrarCombo(cboCargoPreparaOrdenCompra, f_strNulo(dtTabla.Rows(0)("nom_cargo_prepara_orden_compra")))
            f_intEncontrarCombo(cboTerceroElaboraOrdenCompra, f_strNulo(dtTabla.Rows(0)("nom_tercero_elabora_orden_compra")))
            f_intEncontrarCombo(cboCargoElaboraOrdenCompra, f_strNulo(dtTabla.Rows(0)("nom_cargo_elabora_orden_compra")))
            ' Ingreso and the documents after it repeat the same six-line pattern. Each combo is
            ' paired with a column named nom_tercero_ or nom_cargo_ plus the role and the
            ' document, so adding a document needs matching view columns.
            f_intEncontrarCombo(cboTerceroCertificaOrdenIngreso, f_strNulo(dtTabla.Rows(0)("nom_tercero_certifica_orden_ingreso")))
            f_intEncontrarCombo(cboCargoCertificaOrdenIngreso, f_strNulo(dtTabla.Rows(0)("nom_cargo_certifica_orden_ingreso")))
            f_intEncontrarCombo(cboTerceroPreparaOrdenIngreso, f_strNulo(dtTabla.Rows(0)("nom_tercero_prepara_orden_ingreso")))
            f_intEncontrarCombo(cboCargoPreparaOrdenIngreso, f_strNulo(dtTabla.Rows(0)("nom_cargo_prepara_orden_ingreso")))
            f_intEncontrarCombo(cboTerceroElaboraOrdenIngreso, f_strNulo(dtTabla.Rows(0)("nom_tercero_elabora_orden_ingreso")))
            f_intEncontrarCombo(cboCargoElaboraOrdenIngreso, f_strNulo(dtTabla.Rows(0)("nom_cargo_elabora_orden_ingreso")))
            f_intEncontrarCombo(cboTerceroCertificaOrdenEgreso, f_strNulo(dtTabla.Rows(0)("nom_tercero_certifica_orden_egreso")))
            f_intEncontrarCombo(cboCargoCertificaOrdenEgreso, f_strNulo(dtTabla.Rows(0)("nom_cargo_certifica_orden_egreso")))
            f_intEncontrarCombo(cboTerceroPreparaOrdenEgreso, f_strNulo(dtTabla.Rows(0)("nom_tercero_prepara_orden_egreso")))
            f_intEncontrarCombo(cboCargoPreparaOrdenEgreso, f_strNulo(dtTabla.Rows(0)("nom_cargo_prepara_orden_egreso")))
            f_intEncontrarCombo(cboTerceroElaboraOrdenEgreso, f_strNulo(dtTabla.Rows(0)("nom_tercero_elabora_orden_egreso")))
            f_intEncontrarCombo(cboCargoElaboraOrdenEgreso, f_strNulo(dtTabla.Rows(0)("nom_cargo_elabora_orden_egreso")))
            f_intEncontrarCombo(cboTerceroCertificaCotizacion, f_strNulo(dtTabla.Rows(0)("nom_tercero_certifica_cotizacion")))
            f_intEncontrarCombo(cboCargoCertificaCotizacion, f_strNulo(dtTabla.Rows(0)("nom_cargo_certifica_cotizacion")))
            f_intEncontrarCombo(cboTerceroPreparaCotizacion, f_strNulo(dtTabla.Rows(0)("nom_tercero_prepara_cotizacion")))
            f_intEncontrarCombo(cboCargoPreparaCotizacion, f_strNulo(dtTabla.Rows(0)("nom_cargo_prepara_cotizacion")))
            f_intEncontrarCombo(cboTerceroElaboraCotizacion, f_strNulo(dtTabla.Rows(0)("nom_tercero_elabora_cotizacion")))
            f_intEncontrarCombo(cboCargoElaboraCotizacion, f_strNulo(dtTabla.Rows(0)("nom_cargo_elabora_cotizacion")))
            ' The Me. prefix refers to the same form controls as the unqualified calls above and
            ' does not change which combo is searched.
            f_intEncontrarCombo(Me.cboTerceroCertificaRemision, f_strNulo(dtTabla.Rows(0)("nom_tercero_certifica_remision")))
            f_intEncontrarCombo(Me.cboCargoCertificaRemision, f_strNulo(dtTabla.Rows(0)("nom_cargo_certifica_remision")))
            f_intEncontrarCombo(Me.cboTerceroPreparaRemision, f_strNulo(dtTabla.Rows(0)("nom_tercero_prepara_remision")))
            f_intEncontrarCombo(Me.cboCargoPreparaRemision, f_strNulo(dtTabla.Rows(0)("nom_cargo_prepara_remision")))
            f_intEncontrarCombo(Me.cboTerceroElaboraRemision, f_strNulo(dtTabla.Rows(0)("nom_tercero_elabora_remision")))
            f_intEncontrarCombo(Me.cboCargoElaboraRemision, f_strNulo(dtTabla.Rows(0)("nom_cargo_elabora_remision")))
            f_intEncontrarCombo(Me.cboTerceroCertificaFactura, f_strNulo(dtTabla.Rows(0)("nom_tercero_certifica_factura")))
            f_intEncontrarCombo(Me.cboCargoCertificaFactura, f_strNulo(dtTabla.Rows(0)("nom_cargo_certifica_factura")))
            f_intEncontrarCombo(Me.cboTerceroPreparaFactura, f_strNulo(dtTabla.Rows(0)("nom_tercero_prepara_factura")))
            f_intEncontrarCombo(Me.cboCargoPreparaFactura, f_strNulo(dtTabla.Rows(0)("nom_cargo_prepara_factura")))
            f_intEncontrarCombo(Me.cboTerceroElaboraFactura, f_strNulo(dtTabla.Rows(0)("nom_tercero_elabora_factura")))
            f_intEncontrarCombo(Me.cboCargoElaboraFactura, f_strNulo(dtTabla.Rows(0)("nom_cargo_elabora_factura")))

        End If

        ' A second read goes to the alm_configuracion table itself rather than the view, for
        ' accounting columns not taken from the view above. Again only the first row matters, and
        ' an empty table leaves these boxes blank.
        dtTabla = SqlS.f_dtDataTable("SELECT * FROM alm_configuracion ", g_strConexion)
        'Carga de los valores 
        If dtTabla.Rows.Count > 0 Then
            ' Each account is shown as a code box paired with a name box, filled from
            ' codigo_cuenta_X and nombre_cuenta_X. Both are copied as plain text, so nothing here
            ' checks that a code and its name belong together, and a null in either column shows
            ' as an empty box.
            txtCodigoDebito.Text = dtTabla.Rows(0)("codigo_cuenta_debito").ToString
            txtCuentaDebito.Text = dtTabla.Rows(0)("nombre_cuenta_debito").ToString
            txtCodigoCredito.Text = dtTabla.Rows(0)("codigo_cuenta_credito").ToString
            txtCuentaCredito.Text = dtTabla.Rows(0)("nombre_cuenta_credito").ToString
            txtCodigoIVA.Text = dtTabla.Rows(0)("codigo_cuenta_iva").ToString
            txtCuentaIVA.Text = dtTabla.Rows(0)("nombre_cuenta_iva").ToString
            txtCodigoICA.Text = dtTabla.Rows(0)("codigo_cuenta_ica").ToString
            txtCuentaICA.Text = dtTabla.Rows(0)("nombre_cuenta_ica").ToString

            ' Columns ending in 1 fill a second set of debit, credit, IVA and ICA boxes. They use
            ' the same code and name pairing as the first set but come from separate columns, so
            ' the two sets can hold different accounts.
            txtCodigoDebito1.Text = dtTabla.Rows(0)("codigo_cuenta_debito1").ToString
            txtCuentaDebito1.Text = dtTabla.Rows(0)("nombre_cuenta_debito1").ToString
            txtCodigoCredito1.Text = dtTabla.Rows(0)("codigo_cuenta_credito1").ToString
            txtCuentaCredito1.Text = dtTabla.Rows(0)("nombre_cuenta_credito1").ToString
            txtCodigoIVA1.Text = dtTabla.Rows(0)("codigo_cuenta_iva1").ToString
            txtCuentaIVA1.Text = dtTabla.Rows(0)("nombre_cuenta_iva1").ToString
            txtCodigoICA1.Text = dtTabla.Rows(0)("codigo_cuenta_ica1").ToString
            txtCuentaICA1.Text = dtTabla.Rows(0)("nombre_cuenta_ica1").ToString

            ' Cost and discount accounts follow the same code and name pattern but have only one
            ' set, with no variant ending in 1.
            txtcodigocosto.Text = dtTabla.Rows(0)("codigo_cuenta_costo").ToString
            txtcuentacosto.Text = dtTabla.Rows(0)("nombre_cuenta_costo").ToString
            txtcodigodescuentos.Text = dtTabla.Rows(0)("codigo_cuenta_descuento").ToString
            txtcuentadescuentos.Text = dtTabla.Rows(0)("nombre_cuenta_descuento").ToString

        End If


    End Sub
End Class
