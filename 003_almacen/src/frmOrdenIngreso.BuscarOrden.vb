' Loads an existing stock intake order by number and drives the intake form's lifecycle and
' intake-type combo. The search path checks select permission, reads the header view, then the
' detail view into dgvDetalle, then, only when the intake type affects accounting, the linked
' accounting movement. State is shared through form fields: m_blnEditando tells the combo handler
' whether it is rebuilding a saved order or starting a new one, and
' m_strTipoIngresoAfectaContabilidad and the third-party codes are set by whichever of the header
' load, the type lookup or the purchase-order lookup ran last. Order matters because the combo
' handler clears fields that the header load writes afterwards.
Imports SySObjects.SqlS
Imports SySObjects.LetrasaNumero

Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

   Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) Handles tsmBuscar.Click

      ' The search only proceeds if the PermisoSelect flag returned for this form's select
      ' permission is True; otherwise the whole form is closed.
      If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect = False Then
         Me.Close()
         Exit Sub
      End If

      ' A cancelled or blank prompt yields an empty string, so nothing is loaded, but ActDesObjeto
      ' and the second permission check below still run.
      Dim strNumero As String = InputBox("Número de orden ingreso...", "Orden de ingreso", "")
      ' Set before the header load so that, if selecting the intake type raises
      ' cboTipoIngreso_SelectedIndexChanged, the handler keeps the purchase-order number and does
      ' not call BuscarTerceroOrdenCompra. That call would otherwise reject the order's own
      ' purchase order as already registered.
      m_blnEditando = True 'Ojo siempre se debe poder modificar

      On Error GoTo Error_tsmBuscar_Click

      If strNumero <> "" Then

         If f_blnEncabezadoEncontrado(strNumero) Then

            ' Must follow the header load, because Detalle builds its query from
            ' txtNumeroIngreso.Text, which the header load fills.
            Detalle()

            tsmImprimir.Visible = True
            tsmModificar.Enabled = True
            tsmMovimientoContable.Visible = False
            tsmImprimirOrdenIngreso.Enabled = True
            tsmImprimirComprobanteContabilidad.Enabled = False
            tsmGuardar.Enabled = False

            ' The flag comes from the header row just read, not from the combo.
            If m_strTipoIngresoAfectaContabilidad = "S" Then

               LlenarGrillaContabilidad()

               ' Finds the accounting movement linked to this intake by its number. Single quotes
               ' are doubled so the text stays inside the SQL literal.
               Dim dtConsulta As DataTable = SqlS.f_dtDataTable("SELECT * FROM con_encabezado_movimiento WHERE num_orden_ingreso='" & Replace(txtNumeroIngreso.Text, "'", "''") & "' ", g_strConexion)
               If dtConsulta.Rows.Count <> 0 Then
                  ' Only the first matching row is used when several exist.
                  lngIdeEncabezadoContabilidad = dtConsulta.Rows(0).Item("id_enc")
                  g_strTipoMovimientoContable = dtConsulta.Rows(0).Item("cod_tmc")
               Else
                  ' Zero id and an empty movement type mean that no accounting movement is linked
                  ' yet.
                  lngIdeEncabezadoContabilidad = 0
                  g_strTipoMovimientoContable = ""
               End If

               tsmImprimir.Visible = True
               tsmMovimientoContable.Visible = True
               tsmGuardar.Enabled = False
               tsmImprimirComprobanteContabilidad.Enabled = True

            Else

               dgvContabilidad.RowCount = 0

               tsmImprimir.Visible = True
               tsmGuardar.Enabled = False
               tsmMovimientoContable.Visible = False
               tsmImprimirComprobanteContabilidad.Enabled = False
            End If
         End If
      End If
      ' Runs whether or not an order was found.
      ActDesObjeto(False)
      If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect = False Then
         Me.Close()
         Exit Sub
      End If

Error_tsmBuscar_Click:
      Dim strError As String = ""
      f_blnError(strError)

   End Sub

   Private Function f_blnEncabezadoEncontrado(ByVal numero As String) As Boolean
      Dim dtEncabezado As New DataTable

      On Error GoTo Error_ubicarEncabezado_Click

      ' CLng raises an error on non-numeric input such as "12a", which jumps to the handler. It
      ' rounds decimals, so "12.6" searches order 13.
      dtEncabezado = SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_ingreso_encabezado WHERE num_ingreso = " & CLng(numero), g_strConexion)
      If dtEncabezado.Rows.Count <> 0 Then
         ' Clears the form before filling it, so no value from a previous order survives in fields
         ' the row does not overwrite.
         LimpiarObjetos()
         dgvDetalle.RowCount = 0
         txtNumeroIngreso.Text = dtEncabezado.Rows(0).Item("num_ingreso")
         mskFechaIngreso.Text = Format(CDate(dtEncabezado.Rows(0).Item("fec_ingreso")), "dd/MM/yyyy")
         txtNumeroFactura.Text = dtEncabezado.Rows(0).Item("num_factura")
         ' A null invoice date shows the empty mask pattern instead of failing in CDate.
         mskFechaFactura.Text = If(IsDBNull(dtEncabezado.Rows(0).Item("fec_factura")), "__/__/____", Format(CDate(dtEncabezado.Rows(0).Item("fec_factura")), "dd/MM/yyyy"))

         txtNumeroOrdenCompra.Text = dtEncabezado.Rows(0).Item("num_orden_compra")
         ' This must come before the third-party fields below. For "Por Orden de Compra", the
         ' combo handler blanks those fields unconditionally, and the assignments that follow
         ' restore them.
         f_intEncontrarCombo(cboTipoIngreso, dtEncabezado.Rows(0).Item("nom_tipo_ingreso"))

         ' For internal intakes ("I"), the cost-center code is shown as the identification, and
         ' the entity's own code becomes the accounting third party. For external intakes, the NIT
         ' is shown, and the stored code is used for accounting.
         If dtEncabezado.Rows(0).Item("interno_externo") = "I" Then
            m_strCodigoTercero = dtEncabezado.Rows(0).Item("cod_ter_centro_costo")
            txtIdentificacionTercero.Text = dtEncabezado.Rows(0).Item("cod_ter_centro_costo")
            m_strCodigoTerceroContabilidad = g_strCodigoEntidad
         Else
            m_strCodigoTercero = dtEncabezado.Rows(0).Item("cod_ter_centro_costo")
            txtIdentificacionTercero.Text = dtEncabezado.Rows(0).Item("nit_ter")
            m_strCodigoTerceroContabilidad = dtEncabezado.Rows(0).Item("cod_ter_centro_costo")
         End If

         txtTercero.Text = dtEncabezado.Rows(0).Item("nom_ter")
         txtObservacion.Text = dtEncabezado.Rows(0).Item("det_ingreso")
         ' Written after the combo is set, because the handler resets this field to 0 for types
         ' other than purchase orders.
         txtDisponibilidad.Text = dtEncabezado.Rows(0).Item("num_disponibilidad")
         m_strTipoIngresoAfectaContabilidad = dtEncabezado.Rows(0).Item("tipo_ingreso_afecta_contabilidad")
         f_blnEncabezadoEncontrado = True
      Else
         f_blnEncabezadoEncontrado = False
         MsgBox("La orden de ingreso no se encuentra registrada.", vbInformation + vbOKOnly, g_strApp)
         LimpiarObjetos()
      End If
      dtCerrar(dtEncabezado)

Error_ubicarEncabezado_Click:
      Dim strError As String = ""
      f_blnError(strError)

   End Function

   Private Sub txtIca_TextChanged(sender As Object, e As EventArgs) Handles txtIca.TextChanged

   End Sub

   Private Sub Detalle()

      ' The number is concatenated as is, so it relies on the header load having placed the
      ' numeric num_ingreso in the text box.
      Dim tablaDetalle As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_ingreso_detalle WHERE num_ingreso = " & txtNumeroIngreso.Text, g_strConexion)
      dgvDetalle.RowCount = 0

      If tablaDetalle.Rows.Count <> 0 Then

         For i = 0 To tablaDetalle.Rows.Count - 1

            With dgvDetalle
               'adicionar contador de rowcount
               .Rows.Add()

               ' Each new row is the last one, so every cell is addressed through RowCount - 1.
               .Rows(.RowCount - 1).Cells("cod_articulo").Value = tablaDetalle.Rows(i).Item("cod_articulo")
               .Rows(.RowCount - 1).Cells("nom_articulo").Value = tablaDetalle.Rows(i).Item("nom_articulo")
               .Rows(.RowCount - 1).Cells("descripcion").Value = tablaDetalle.Rows(i).Item("des_articulo")
               .Rows(.RowCount - 1).Cells("can_articulo").Value = tablaDetalle.Rows(i).Item("can_articulo")
               .Rows(.RowCount - 1).Cells("val_articulo").Value = tablaDetalle.Rows(i).Item("val_articulo")
               .Rows(.RowCount - 1).Cells("iva_articulo").Value = tablaDetalle.Rows(i).Item("iva_articulo")
               .Rows(.RowCount - 1).Cells("iva_valor").Value = tablaDetalle.Rows(i).Item("iva_valor")
               .Rows(.RowCount - 1).Cells("ica_articulo").Value = tablaDetalle.Rows(i).Item("ica_articulo")
               .Rows(.RowCount - 1).Cells("ica_valor").Value = tablaDetalle.Rows(i).Item("ica_valor")
               .Rows(.RowCount - 1).Cells("descuento").Value = tablaDetalle.Rows(i).Item("valor_descuento")

               ' Debit columns of the view feed the inventory cells and credit columns feed the
               ' causation cells. The same pattern repeats for the NIIF set and for the discount
               ' credit account.
               .Rows(.RowCount - 1).Cells("codigo_inventario").Value = tablaDetalle.Rows(i).Item("codigo_debito")
               .Rows(.RowCount - 1).Cells("cuenta_inventario").Value = tablaDetalle.Rows(i).Item("cuenta_debito")
               .Rows(.RowCount - 1).Cells("codigo_causacion").Value = tablaDetalle.Rows(i).Item("codigo_credito")
               .Rows(.RowCount - 1).Cells("cuenta_causacion").Value = tablaDetalle.Rows(i).Item("cuenta_credito")

               .Rows(.RowCount - 1).Cells("codigo_inventario_niif").Value = tablaDetalle.Rows(i).Item("codigo_debito_niif")
               .Rows(.RowCount - 1).Cells("cuenta_inventario_niif").Value = tablaDetalle.Rows(i).Item("cuenta_debito_niif")
               .Rows(.RowCount - 1).Cells("codigo_causacion_niif").Value = tablaDetalle.Rows(i).Item("codigo_credito_niif")
               .Rows(.RowCount - 1).Cells("cuenta_causacion_niif").Value = tablaDetalle.Rows(i).Item("cuenta_credito_niif")

               .Rows(.RowCount - 1).Cells("codigo_descuento").Value = tablaDetalle.Rows(i).Item("codigo_credito_descuento")
               .Rows(.RowCount - 1).Cells("cuenta_descuento").Value = tablaDetalle.Rows(i).Item("cuenta_credito_descuento")

               ' Math.Round rounds half to even, e.g. 3 × 1250.5 = 3751.5 gives 3752.
               .Rows(.RowCount - 1).Cells("total").Value = System.Math.Round(.Rows(.RowCount - 1).Cells("can_articulo").Value * .Rows(.RowCount - 1).Cells("val_articulo").Value)
               ' Net line value is total minus discount plus both tax values. For example, 3752 −
               ' 200 + 712.88 + 0 = 4264.88, which rounds to 4265.
               .Rows(.RowCount - 1).Cells("grantotal").Value = System.Math.Round(.Rows(.RowCount - 1).Cells("total").Value - .Rows(.RowCount - 1).Cells("descuento").Value + .Rows(.RowCount - 1).Cells("iva_valor").Value + .Rows(.RowCount - 1).Cells("ica_valor").Value)

               ' Called once per row, so the totals only match the full grid after the last
               ' iteration.
               CalcularTotal()

            End With
         Next i
      End If
      dtCerrar(tablaDetalle)
   End Sub

   Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

      ' Clears the global editing flag, which is distinct from this form's m_blnEditando, before
      ' the article registration dialog opens modally.
      g_blnEditando = False

      With frmArticuloRegistro
         .ActiveControl = .txtCodigoArticuloServicio
         .ShowDialog()
      End With
   End Sub

   Private Sub frmOrdenIngreso_Activated(sender As Object, e As EventArgs) Handles Me.Activated

      ts.Visible = True
      VisibleMenu(True)
      ' m_blnMostrado is set only in the Shown handler, so permission is rechecked on reactivation
      ' but not on the first activation before Shown.
      If m_blnMostrado Then
         If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect = False Then
            Me.Close()
         End If
      End If

   End Sub

   Private Sub frmOrdenIngreso_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
      ' Mirrors the Activated handler so the menu shows only while this form is active.
      VisibleMenu(False)
   End Sub

   Private Sub frmOrdenIngreso_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
      ts.Visible = False
      Me.Dispose()
   End Sub

   Private Sub frmOrdenIngreso_Shown(sender As Object, e As EventArgs) Handles Me.Shown

      If f_ActivarBarra(f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion)).PermisoSelect = False Then
         Me.Close()
      End If

      Me.WindowState = FormWindowState.Maximized
      Me.m_blnMostrado = True

   End Sub

   Private Sub frmOrdenIngreso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

      mskFechaIngreso.Text = Format(Now, "dd/MM/yyyy")
      mskfechavence.Text = Format(Now, "dd/MM/yyyy")

      ' Fills the type combo from alm_orden_ingreso_tipo, showing nom_tipo_ingreso and keeping
      ' cod_tipo_ingreso as the item value that Interno_Externo reads.
      LlenarObjeto("alm_orden_ingreso_tipo", "nom_tipo_ingreso", "cod_tipo_ingreso", "", "nom_tipo_ingreso", cboTipoIngreso, g_strConexion)
      tabIngreso.SelectedIndex = 0

      With dgvDetalle
         ' Keeps the designer columns whose names Detalle writes to, instead of generating columns
         ' from a data source.
         .AutoGenerateColumns = False
      End With

   End Sub

   Private Sub cboTipoIngreso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoIngreso.SelectedIndexChanged

      'Llamar cuando se modifica los totales
      CalcularTotal()

      'Si el formulario linkeado es el de Ingreso por ordende de compra
      ActDes(txtNumeroOrdenCompra, cboTipoIngreso.Text = "Por Orden de Compra" And cboTipoIngreso.Enabled)

      If cboTipoIngreso.Text <> "" Then
         ' Reloads the internal/external and accounting flags for the newly selected type.
         Interno_Externo()
      End If

      If cboTipoIngreso.Text = "Por Orden de Compra" Then

         ' A new order clears the purchase-order number; while editing or loading a saved order,
         ' it is kept.
         If cboTipoIngreso.Enabled And m_blnEditando = False Then
            txtNumeroOrdenCompra.Text = ""
         End If
         txtIdentificacionTercero.Text = ""
         txtTercero.Text = ""
         m_strCodigoTercero = ""
         m_strCodigoTerceroContabilidad = ""

      Else
         ' Types other than purchase orders allow manual third-party entry, but only while the
         ' combo itself is enabled.
         txtNumeroOrdenCompra.Text = ""
         ActDes(txtIdentificacionTercero, cboTipoIngreso.Text <> "Por Orden de Compra" And cboTipoIngreso.Enabled)
         btnSeleccionar.Enabled = cboTipoIngreso.Text <> "Por Orden de Compra" And cboTipoIngreso.Enabled
         ' Third-party data is cleared only for new entries, so a loaded order keeps its provider
         ' or cost center.
         If m_blnEditando = False Then
            txtIdentificacionTercero.Text = ""
            txtTercero.Text = ""
            m_strCodigoTercero = ""
            m_strCodigoTerceroContabilidad = ""
         End If
         txtDisponibilidad.Text = 0

      End If

      'Si hay Orden de Compra
      If cboTipoIngreso.Text = "Por Orden de Compra" And txtNumeroOrdenCompra.Text <> "" Then
         ' The purchase-order lookup runs only for new entries, since it rejects any purchase
         ' order already used by an intake.
         If m_blnEditando = False Then
            BuscarTerceroOrdenCompra()
         End If
      End If


      txtCodigoArticulo.Text = ""
   End Sub

   Private Sub Interno_Externo()

      On Error GoTo Error_Interno_Externo

      ' Looks up the selected type by the item value that pg.ItemData returns for the combo.
      Dim datos10 As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_orden_ingreso_tipo WHERE cod_tipo_ingreso = " & pg.ItemData(cboTipoIngreso), g_strConexion)
      If datos10.Rows.Count > 0 Then
         m_strInternoExterno = datos10.Rows(0).Item("interno_externo")
         m_strTipoIngresoAfectaContabilidad = datos10.Rows(0).Item("afecta_contabilidad")

         ' Relabels the third-party group, so internal intakes ask for a cost center and external
         ' ones ask for a provider.
         If m_strInternoExterno = "I" Then
            lblIdentificacion.Text = "Código:"
            lblNombre.Text = "C. de Costo:"
            grpTercero.Text = "Centro de costo "
         Else
            grpTercero.Text = " Proveedor "
            lblIdentificacion.Text = "Identificación:"
            lblNombre.Text = "Proveedor:"
         End If

      Else
         ' With no matching type, both flags are emptied, so the search path treats the intake as
         ' not affecting accounting.
         m_strInternoExterno = ""
         m_strTipoIngresoAfectaContabilidad = ""
      End If
      dtCerrar(datos10)

Error_Interno_Externo:
      Dim strError As String = ""
      f_blnError(strError)

   End Sub

   Private Sub BuscarTerceroOrdenCompra()

      On Error GoTo Error_BuscarTerceroOrdenCompra

      ' Each purchase order may back only one intake. Finding it in the intake header table stops
      ' the lookup and empties availability and the detail grid.
      If SqlS.f_blnEncontrado("alm_orden_ingreso_encabezado", "num_orden_compra='" & Replace(txtNumeroOrdenCompra.Text, "'", "''") & "'", "num_orden_compra", g_strConexion) Then
         MsgBox("El número de orden de compra ya esta registrado.", vbInformation + vbOKOnly, g_strApp)
         txtDisponibilidad.Text = 0
         dgvDetalle.RowCount = 0
         Exit Sub
      End If

      ' CLng makes a non-numeric order number raise an error, which goes to the handler, and keeps
      ' the SQL literal numeric.
      Dim dtCodigoTercero As DataTable = SqlS.f_dtDataTable("SELECT cod_ter, nit_ter, nom_ter, des_orden_compra, num_disponibilidad, valor_disponibilidad, det_orden_compra FROM view_alm_orden_compra_encabezado WHERE num_orden_compra =" & CLng(txtNumeroOrdenCompra.Text), g_strConexion)
      ' An unknown order resets the third-party data, disables manual identification and
      ' selection, empties the grid and recalculates totals so none of the old figures remain.
      If dtCodigoTercero.Rows.Count = 0 Then
         dtCerrar(dtCodigoTercero)
         MsgBox("El número de orden de compra no se encuentra registrado.", vbInformation + vbOKOnly, g_strApp)

         txtDisponibilidad.Text = ""
         txtIdentificacionTercero.Text = ""
         m_strCodigoTercero = ""
         m_strCodigoTerceroContabilidad = ""
         txtTercero.Text = ""
         Des(txtIdentificacionTercero)
         btnSeleccionar.Enabled = False
         dgvDetalle.RowCount = 0
         CalcularTotal()
         Exit Sub
      End If

      txtIdentificacionTercero.Text = dtCodigoTercero.Rows(0).Item("nit_ter")
      txtTercero.Text = Replace(dtCodigoTercero.Rows(0).Item("nom_ter"), "*", "") 'Quitamos la marca de tercero inactivo
      m_strCodigoTercero = dtCodigoTercero.Rows(0).Item("cod_ter")
      ' For purchase-order intakes, the displayed third party and the accounting third party are
      ' the same supplier code.
      m_strCodigoTerceroContabilidad = dtCodigoTercero.Rows(0).Item("cod_ter")

      txtDisponibilidad.Text = dtCodigoTercero.Rows(0).Item("num_disponibilidad")
      dblValorDisponibilidad = dtCodigoTercero.Rows(0).Item("valor_disponibilidad")
      txtObservacion.Text = dtCodigoTercero.Rows(0).Item("det_orden_compra")

      ' Runs after the supplier and availability fields are set, because the detail is filled for
      ' the purchase order now shown.
      LlenarDetalle()

      dtCerrar(dtCodigoTercero)

Error_BuscarTerceroOrdenCompra:

      Dim strError As String = ""
      f_blnError(strError)

   End Sub

End Class
