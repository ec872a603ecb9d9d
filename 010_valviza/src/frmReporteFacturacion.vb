''' <summary>
''' Collects filters for invoice reports, checks them, turns them into an SQL WHERE clause and hands
''' that clause with a view name, report file and captions to ImprimirReporte. Choosing a report
''' type through the radio buttons first clears every optional filter, then reattaches only the tab
''' pages that report uses. Each filter reaches the clause only when its checkbox is ticked, and
''' f_blnDatosCorrectos must pass before f_strDonde is called. The printing button and the export
''' button differ in the global exporta flag. The hidden chkotra switch changes the source view from
''' view_alm_factura to view_alm_factura1.
''' </summary>
Public Class frmReporteFacturacion

#Region " Varialbes Globales "
    Friend g_strReporte As String

#End Region

#Region "Constructor"
    ''' <summary>
    ''' The brand combo is filled once here, after InitializeComponent has created it and before
    ''' Load runs, so its list is ready when the brand tab is shown.
    ''' </summary>
    Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
        LlenarCombos()
    End Sub
#End Region

#Region "Llenar Combos"
   ''' <summary>
   ''' Loads the brands and then puts a blank entry at index 0, so SelectedIndex 0 means "no brand"
   ''' and f_blnDatosCorrectos refuses index 0 or lower.
   ''' </summary>
   Private Sub LlenarCombos()
      '*** Llenamos el combo de la marca
      SqlS.LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "nom_marca", cboMarca, mdlVariable.g_strConexion, -1)
      cboMarca.Items.Insert(0, "")
   End Sub
#End Region

#Region " Eventos del Formulario "
   ''' <summary>
   ''' Frees the form's resources as soon as it closes, so the form cannot be shown again after
   ''' closing.
   ''' </summary>
   Private Sub frmReporteFacturacion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
      Me.Dispose()
   End Sub

   ''' <summary>
   ''' Sets the button images, shows chkotra only when oculto is "1", and detaches the four optional
   ''' tab pages. The radio handler reattaches them later.
   ''' </summary>
   Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
      ' Errors are skipped, so a missing image key does not stop the tabs from being detached
      ' further down.
      On Error Resume Next

      With mdisysfacturacion.img
         btnImprimir.Image = .Images.Item("imprimir2")
         btnCancelar.Image = .Images.Item("cerrar")
      End With
      If oculto = "1" Then
         chkotra.Visible = True
      Else
         chkotra.Visible = False
      End If
      ' Setting Parent to Nothing removes a page from tbc without destroying it.
      ' rbt_CheckedChanged adds it back by setting Parent to tbc.
      tbpArticulo.Parent = Nothing
      tbpCliente.Parent = Nothing
      tbpVendedor.Parent = Nothing
      tbpMarca.Parent = Nothing
      On Error GoTo 0
   End Sub

   ''' <summary>
   ''' Both this handler and frmReporteFacturacion_FormClosed run on FormClosed and call Dispose.
   ''' </summary>
   Private Sub frmReporteFacturacion_closed(sender As Object, e As EventArgs) Handles Me.FormClosed
      Me.Dispose()
   End Sub
#End Region

#Region " Métodos del Formulario "
   ''' <summary>
   ''' Clears the target's text first, so an unknown or empty code leaves the name box empty and
   ''' f_blnDatosCorrectos then refuses the article filter.
   ''' </summary>
   Private Sub BuscarArticulo(ByVal strCodigo As String, ByVal sender As Object)
      ' sender is late bound, so any control with a Text property can receive the article name.
      sender.text = ""
      If strCodigo.Length = 0 Then Exit Sub
      ' Single quotes in the code are doubled so the value stays inside its SQL string literal,
      ' e.g. O'1 becomes 'O''1'.
      Dim strSql As String = "SELECT nom_articulo FROM alm_articulo WHERE cod_articulo ='" & strCodigo.Replace("'", "''") & "'"
      Dim dtsListado As DataTable = SqlS.f_dtDataTable(strSql, g_strConexion)
      With dtsListado
         If .Rows.Count > 0 Then
            ' Only the first matching row is used, even if several articles share the code.
            sender.Text = .Rows(0).Item("nom_articulo")
         End If
      End With
   End Sub

   ''' <summary>
   ''' Looks up a third party by nit_ter. It puts nom_ter in the target's Text and cod_ter in its
   ''' Tag, and clears both before the lookup so a failed search leaves them empty.
   ''' </summary>
   Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
      Try
         sender.text = ""
         sender.tag = ""
         If strCodigo.Length = 0 Then Exit Sub
         Dim strSql As String = "SELECT cod_ter, nit_ter, nom_ter FROM tercero WHERE nit_ter = '" & strCodigo.Replace("'", "''") & "'"
         Dim dtsListado As DataTable = SqlS.f_dtDataTable(strSql, g_strConexion)
         With dtsListado
            If .Rows.Count > 0 Then
               sender.Tag = .Rows(0).Item("cod_ter")
               sender.Text = .Rows(0).Item("nom_ter")
            End If
         End With
      Catch ex As Exception
         ' Any error in the lookup goes to pg.f_blnError with an empty log string instead of
         ' leaving the method.
         Dim errorLog As String = ""
         Call pg.f_blnError(errorLog)
      End Try
   End Sub

   ''' <summary>
   ''' Returns False on the first failed rule, because Exit Function leaves the default Boolean
   ''' value. It shows a message, brings the right tab forward and focuses the field. Only the final
   ''' Return True lets printing continue.
   ''' </summary>
   Private Function f_blnDatosCorrectos() As Boolean
      With Me
         ' The number range must have both ends, and the ends must differ as text. For example 10
         ' and 10 is refused. The start must also not be greater than the end under pg.f_Val.
         If chkNumeroFactura.Checked Then
            If .txtNumeroCotizacionInicial.Text = "" Then
               MessageBox.Show("Debe ingresar el número inicial.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .txtNumeroCotizacionInicial.Focus()
               Exit Function
            ElseIf .txtNumeroCotizacionFinal.Text = "" Then
               MessageBox.Show("Debe ingresar el número final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .txtNumeroCotizacionFinal.Focus()
               Exit Function
            ElseIf .txtNumeroCotizacionInicial.Text = .txtNumeroCotizacionFinal.Text Then
               MessageBox.Show("Los números no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .txtNumeroCotizacionFinal.Focus()
               Exit Function
            ElseIf pg.f_Val(.txtNumeroCotizacionInicial.Text) > pg.f_Val(.txtNumeroCotizacionFinal.Text) Then
               MessageBox.Show("El número inicial no debe ser mayor al final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .txtNumeroCotizacionInicial.Focus()
               Exit Function
            End If
         End If
         ' f_blnFechaCorrecta runs on both masks before CDate, so CDate only sees text that has
         ' passed that check.
         If chkFechaCotizacion.Checked Then
            If Not f_blnFechaCorrecta(.mskFechainicial, True) Then Exit Function
            If Not f_blnFechaCorrecta(.mskFechafinal, True) Then Exit Function

            ' Compared with Now, which includes the time of day. A start date of today is
            ' therefore accepted, and only later days are refused.
            If CDate(.mskFechainicial.Text) > Now Then
               MessageBox.Show("La fecha inicial no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .mskFechainicial.Focus()
               Exit Function
            ElseIf CDate(.mskFechafinal.Text) > Now Then
               MessageBox.Show("La fecha final no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .mskFechafinal.Focus()
               Exit Function
            ElseIf CDate(.mskFechainicial.Text) > CDate(.mskFechafinal.Text) Then
               MessageBox.Show("La fecha inicial no debe ser mayor a la final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
               If tbc.SelectedIndex <> 0 Then tbc.SelectedIndex = 0
               .mskFechainicial.Focus()
               Exit Function
            End If
         End If
         ' The check looks at txtArticulo, the name filled by BuscarArticulo, not the code. A code
         ' that matched no article is refused as well.
         If .tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
               If .txtArticulo.Text = "" Then
                  MessageBox.Show("Debe ingresar el artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  .tbc.SelectTab("tbpArticulo")
                  .txtCodigoArticulo.Focus()
                  Exit Function
               End If
            End If
         End If
         ' As with the article, the client is accepted only when BuscarTercero has found a name
         ' for the entered NIT.
         If .tbpCliente IsNot Nothing Then
            If chkCliente.Checked Then
               If .txtCliente.Text = "" Then
                  MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  .tbc.SelectTab("tbpCliente")
                  .txtIdentificacionCliente.Focus()
                  Exit Function
               End If
            End If
         End If
         If .tbpVendedor IsNot Nothing Then
            If chkVendedor.Checked Then
               If .txtVendedor.Text = "" Then
                  MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  .tbc.SelectTab("tbpVendedor")
                  .txtIdentificacionVendedor.Focus()
                  Exit Function
               End If
            End If
         End If
         If .tbpMarca IsNot Nothing Then
            If chkMarca.Checked Then
               ' Both "nothing selected" and the empty entry at index 0 are refused here.
               If .cboMarca.SelectedIndex <= 0 Then
                  MessageBox.Show("Debe seleccionar una marca.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  .tbc.SelectTab("tbpMarca")
                  .cboMarca.Focus()
                  Exit Function
               End If
            End If
         End If
         Return True
      End With
   End Function

   ''' <summary>
   ''' Detaches all optional tabs and unchecks and empties their filters, including chkotra. A
   ''' filter left over from a previous report type therefore cannot reach f_strDonde.
   ''' </summary>
   Private Sub LimpiarTabs()
      With Me
         .tbpArticulo.Parent = Nothing
         .chkArticulo.Checked = False
         .txtCodigoArticulo.Text = ""
         .txtArticulo.Text = ""

         .chkotra.Checked = False
         .tbpCliente.Parent = Nothing
         .chkCliente.Checked = False
         .txtIdentificacionCliente.Text = ""
         .txtCliente.Text = ""
         .tbpVendedor.Parent = Nothing
         .chkVendedor.Checked = False
         .txtIdentificacionVendedor.Text = ""
         .txtVendedor.Text = ""
         .tbpMarca.Parent = Nothing
         .chkMarca.Checked = False
         .cboMarca.SelectedIndex = -1
      End With
   End Sub

#End Region

#Region " Eventos de Radio Buttons "
   ''' <summary>
   ''' CheckedChanged fires both for the button being unchecked and for the one being checked. Both
   ''' calls clear the tabs, and only the checked one reattaches pages.
   ''' </summary>
   Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtFacturacion.CheckedChanged, rbtFacturacionCliente.CheckedChanged, rbtResumenArticulo.CheckedChanged, rbtFacturacionVendedor.CheckedChanged, rbtFacturacionMarca.CheckedChanged
      Try
         ' The clearing runs before the Checked test. Switching to a report type outside this
         ' handler's list still leaves no optional tab attached, because the unchecked button's
         ' event clears them.
         LimpiarTabs()
         If Not sender.Checked Then Exit Sub
         ' Pages are appended to tbc in the order set here. For the client report this gives the
         ' article tab first, then the client tab. rbtFacturacion matches no case and so gets no
         ' optional tab.
         Select Case sender.name.ToString.ToLower
            Case "rbtfacturacioncliente"
               tbpArticulo.Parent = tbc
               tbpCliente.Parent = tbc
            Case "rbtresumenarticulo"
               tbpArticulo.Parent = tbc
            Case "rbtfacturacionvendedor"
               tbpCliente.Parent = tbc
               tbpVendedor.Parent = tbc
            Case "rbtfacturacionmarca"
               tbpArticulo.Parent = tbc
               tbpMarca.Parent = tbc
         End Select
      Catch ex As Exception
         Dim errorLog As String = ""
         Call pg.f_blnError(errorLog)
      End Try

   End Sub
#End Region

#Region " Eventos de CheckBox "
   ''' <summary>
   ''' Both ends of the number range follow the one checkbox, so they are enabled or disabled
   ''' together.
   ''' </summary>
   Private Sub chkNumeroFactura_CheckedChanged(sender As Object, e As EventArgs) Handles chkNumeroFactura.CheckedChanged
      pg.ActDes(txtNumeroCotizacionInicial, chkNumeroFactura.Checked, txtNumeroCotizacionInicial, "Vacio", "Vacio")
      pg.ActDes(txtNumeroCotizacionFinal, chkNumeroFactura.Checked, Nothing, "Vacio", "Vacio")
   End Sub

   Private Sub chkFechaCotizacion_CheckedChanged(sender As Object, e As EventArgs) Handles chkFechaCotizacion.CheckedChanged
      pg.ActDes(mskFechainicial, chkFechaCotizacion.Checked, mskFechainicial, "Vacio", "Vacio")
      pg.ActDes(mskFechafinal, chkFechaCotizacion.Checked, Nothing, "Vacio", "Vacio")
   End Sub

   Private Sub chkArticulo_CheckedChanged(sender As Object, e As EventArgs) Handles chkArticulo.CheckedChanged
      pg.ActDes(txtCodigoArticulo, chkArticulo.Checked, txtCodigoArticulo, "Vacio", "Vacio")
      ' The picker button is usable only while the article filter is active, and the same holds
      ' for the client and seller buttons below.
      btnSeleccionarArticulo.Enabled = chkArticulo.Checked
   End Sub

   Private Sub chkCliente_CheckedChanged(sender As Object, e As EventArgs) Handles chkCliente.CheckedChanged
      pg.ActDes(txtIdentificacionCliente, chkCliente.Checked, txtIdentificacionCliente, "Vacio", "Vacio")
      btnSeleccionarCliente.Enabled = chkCliente.Checked
   End Sub

   Private Sub chkVendedor_CheckedChanged(sender As Object, e As EventArgs) Handles chkVendedor.CheckedChanged
      pg.ActDes(txtIdentificacionVendedor, chkVendedor.Checked, txtIdentificacionVendedor, "Vacio", "Vacio")
      btnSeleccionarVendedor.Enabled = chkVendedor.Checked
   End Sub
#End Region


#Region " Eventos de los Botones "
   Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' Builds the WHERE clause from the ticked filters in a fixed order. The first condition brings
   ''' the WHERE keyword and each later one is joined with AND. For example, numbers 100 to 200 with
   ''' cash payment give "WHERE num_factura BETWEEN 100 AND 200 AND for_pago ='CO'". With nothing
   ''' ticked, the result is an empty string.
   ''' </summary>
   Private Function f_strDonde() As String
      Dim strWhere As String = ""
      If chkNumeroFactura.Checked Then
         ' The numbers go through f_strNumero and are written unquoted, as numeric SQL literals.
         strWhere = "WHERE num_factura BETWEEN " & f_strNumero(txtNumeroCotizacionInicial.Text) & " AND " & f_strNumero(txtNumeroCotizacionFinal.Text)
      End If
      If chkFechaCotizacion.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         ' The two dates from pg.f_dtmFecha are placed inside quotes, and the range includes both
         ' ends.
         strWhere &= "fec_factura BETWEEN '" & pg.f_dtmFecha(mskFechainicial, False) & "' AND '" & pg.f_dtmFecha(mskFechafinal, False) & "' "
      End If
      If tbpArticulo IsNot Nothing Then
         If chkArticulo.Checked Then
            If strWhere <> "" Then
               strWhere &= " AND "
            Else
               strWhere &= " WHERE "
            End If
            strWhere &= "cod_articulo = '" & txtCodigoArticulo.Text.Replace("'", "''") & "'"
         End If
      End If
      If tbpCliente IsNot Nothing Then
         If chkCliente.Checked Then
            If strWhere <> "" Then
               strWhere &= " AND "
            Else
               strWhere &= " WHERE "
            End If
            strWhere &= "nit_cliente ='" & txtIdentificacionCliente.Text.Replace("'", "''") & "'"
         End If
      End If
      If tbpVendedor IsNot Nothing Then
         If chkVendedor.Checked Then
            If strWhere <> "" Then
               strWhere &= " AND "
            Else
               strWhere &= " WHERE "
            End If
            strWhere &= "nit_vendedor ='" & txtIdentificacionVendedor.Text.Replace("'", "''") & "'"
         End If
      End If
      If tbpMarca IsNot Nothing Then
         If chkMarca.Checked Then
            If strWhere <> "" Then
               strWhere &= " AND "
            Else
               strWhere &= " WHERE "
            End If
            ' The code comes from the selected combo entry. f_blnDatosCorrectos has already made
            ' sure that entry is not the blank one at index 0.
            strWhere &= "cod_marca ='" & pg.ItemData(cboMarca, cboMarca.SelectedIndex).Replace("'", "''") & "'"
         End If
      End If
      ' Only the first checked payment button in this chain adds a condition. If none of these
      ' buttons is checked, no for_pago condition is added.
      If rbtFacturaContado.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CO'"
      ElseIf rbtFacturaCredito.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CR'"
      ElseIf rbtfacturatarjetad.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CT'"
      ElseIf rbtfacturatarjetac.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CC'"
      ElseIf rbtfacturacheque.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CH'"
      ElseIf rbtfacturabono.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CB'"
      ElseIf rbtfacturamixto.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "for_pago ='CM'"
      End If
      ' The same applies to the invoice state. Only 'A' or 'E' is added, and with neither button
      ' checked, invoices of both states are included.
      If rbtFacturaEstadoActiva.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "est_factura ='A'"
      ElseIf rbtFacturaEstadoAnulada.Checked Then
         If strWhere <> "" Then
            strWhere &= " AND "
         Else
            strWhere &= " WHERE "
         End If
         strWhere &= "est_factura ='E'"
      End If
      Return strWhere
   End Function

   ''' <summary>
   ''' Parses with the user's culture and writes with the invariant one, so SQL always gets a dot
   ''' decimal. For example, in a culture that groups thousands with ".", the text "1.500" becomes
   ''' "1500". Text that does not parse leaves decValor at 0 and gives "0".
   ''' </summary>
   Private Function f_strNumero(ByVal strValor As String) As String
      Dim decValor As Decimal
      Decimal.TryParse(strValor, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.CurrentCulture, decValor)
      Return decValor.ToString(System.Globalization.CultureInfo.InvariantCulture)
   End Function
   ''' <summary>
   ''' Permission is checked before any validation. Without select rights on REPORTES the form
   ''' closes at once.
   ''' </summary>
   Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImprimir.Click
      If Not (SqlS.f_Permiso("Seleccionar", mdlVariable.REPORTES, g_strConexion)).PermisoSelect Then
         Me.Close()
         Exit Sub
      End If
      ' exporta is set to 0 so this button's reports run with the flag off. btnplano_Click is the
      ' one that sets it to 1.
      exporta = 0
      Dim strFechaReporte As String = ""
      Dim strNumeroReporte As String = ""
      If Not f_blnDatosCorrectos() Then Exit Sub
      ' Range captions are built only for ticked filters. Otherwise they stay empty strings and
      ' are passed empty to the report.
      If chkNumeroFactura.Checked = True Then
         strNumeroReporte = "Desde: " & txtNumeroCotizacionInicial.Text & "   -   Hasta: " & txtNumeroCotizacionFinal.Text
      End If
      If chkFechaCotizacion.Checked Then
         strFechaReporte = "Desde: " & mskFechainicial.Text & "   -   Hasta: " & mskFechafinal.Text
      End If
      ' chkotra only changes the view name. The report file and captions for each report type are
      ' the same in both branches.
      If chkotra.Checked Then
         If rbtFacturacion.Checked Then
            ' The plain invoice report gets only the WHERE clause, with no title or range
            ' captions.
            ImprimirReporte("view_alm_factura1", "factura.rpt", mdlVariable.REPORTES, "", f_strDonde(), True)
         ElseIf rbtFacturacionCliente.Checked Then
            ImprimirReporte("view_alm_factura1", "Factura_Cliente.rpt", mdlVariable.REPORTES, "Facturación por Cliente", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtResumenArticulo.Checked Then
            ImprimirReporte("view_alm_factura1", "Factura_Articulo.rpt", mdlVariable.REPORTES, "Facturación por Artículo", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtFacturacionVendedor.Checked Then
            ImprimirReporte("view_alm_factura1", "Factura_Vendedor_Resumen.rpt", mdlVariable.REPORTES, "Facturación por Vendedor", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtFacturacionMarca.Checked Then
            Call ImprimirReporte("view_alm_factura1", "Factura_Marca.rpt", mdlVariable.REPORTES, "Facturación por Marca", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtfacturaciondiaria.Checked Then
            ImprimirReporte("view_alm_factura1", "Factura_diario.rpt", mdlVariable.REPORTES, "Facturación diario", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         End If
      Else
         If rbtFacturacion.Checked Then
            ImprimirReporte("view_alm_factura", "factura.rpt", mdlVariable.REPORTES, "", f_strDonde(), True)
         ElseIf rbtFacturacionCliente.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_Cliente.rpt", mdlVariable.REPORTES, "Facturación por Cliente", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtResumenArticulo.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_Articulo.rpt", mdlVariable.REPORTES, "Facturación por Artículo", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtFacturacionVendedor.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_Vendedor_Resumen.rpt", mdlVariable.REPORTES, "Facturación por Vendedor", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtfacturaciondiaria.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_diario.rpt", mdlVariable.REPORTES, "Facturación diario", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtFacturacionMarca.Checked Then
            Call ImprimirReporte("view_alm_factura", "Factura_Marca.rpt", mdlVariable.REPORTES, "Facturación por Marca", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         End If
      End If
   End Sub
   ''' <summary>
   ''' Leaving the code box refreshes the article name, so the name always matches the code that
   ''' f_strDonde will use.
   ''' </summary>
   Private Sub txtCodigoArticulo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigoArticulo.Leave
      BuscarArticulo(txtCodigoArticulo.Text, txtArticulo)
   End Sub

   Private Sub btnSeleccionarArticulo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSeleccionarArticulo.Click
      With Me.txtCodigoArticulo
         ' The lookup afterwards fills txtArticulo from whatever code the box holds once the
         ' picker returns.
         SeleccionarArticulo(.Text)
      End With
      BuscarArticulo(txtCodigoArticulo.Text, txtArticulo)
   End Sub

   Private Sub txtIdentificacionCliente_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtIdentificacionCliente.Leave
      BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
   End Sub

   Private Sub btnSeleccionarCliente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSeleccionarCliente.Click
      With Me.txtIdentificacionCliente
         ' The second argument is True for the client picker and False for the seller picker
         ' further down. Both fill their NIT box, and BuscarTercero then resolves the name.
         SeleccionarTercero(.Text, True)
      End With
      BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
   End Sub

   Private Sub txtIdentificacionVendedor_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtIdentificacionVendedor.Leave
      BuscarTercero(txtIdentificacionVendedor.Text, txtVendedor)
   End Sub

   Private Sub btnSeleccionarVendedor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSeleccionarVendedor.Click
      With Me.txtIdentificacionVendedor
         SeleccionarTercero(.Text, False)
      End With
      BuscarTercero(txtIdentificacionVendedor.Text, txtVendedor)
   End Sub

   ''' <summary>
   ''' Repeats LlenarCombos so brands added elsewhere appear. The blank entry is inserted again at
   ''' index 0 after the fill.
   ''' </summary>
   Private Sub btnRefrescarMarcas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefrescarMarcas.Click
      SqlS.LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "nom_marca", cboMarca, mdlVariable.g_strConexion, -1)
      cboMarca.Items.Insert(0, "")
   End Sub

   ''' <summary>
   ''' Double-clicking the final number box is a second way to reveal chkotra when oculto is not
   ''' "1".
   ''' </summary>
   Private Sub txtNumeroCotizacionFinal_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles txtNumeroCotizacionFinal.MouseDoubleClick
      Me.chkotra.Visible = True
   End Sub

   Private Sub txtNumeroCotizacionFinal_TextChanged(sender As Object, e As EventArgs) Handles txtNumeroCotizacionFinal.TextChanged

   End Sub

   ''' <summary>
   ''' Same permission check, validation and captions as btnImprimir_Click, but always on
   ''' view_alm_factura and with exporta at 1 during the report call.
   ''' </summary>
   Private Sub btnplano_Click(sender As Object, e As EventArgs) Handles btnplano.Click
        exporta = 1
        If Not (SqlS.f_Permiso("Seleccionar", mdlVariable.REPORTES, g_strConexion)).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        Dim strFechaReporte As String = ""
        Dim strNumeroReporte As String = ""
        If Not f_blnDatosCorrectos() Then Exit Sub
        If chkNumeroFactura.Checked = True Then
            strNumeroReporte = "Desde: " & txtNumeroCotizacionInicial.Text & "   -   Hasta: " & txtNumeroCotizacionFinal.Text
        End If
        If chkFechaCotizacion.Checked Then
            strFechaReporte = "Desde: " & mskFechainicial.Text & "   -   Hasta: " & mskFechafinal.Text
        End If
        If rbtFacturacion.Checked Then
            ImprimirReporte("view_alm_factura", "factura.rpt", mdlVariable.REPORTES, "", f_strDonde(), True)
        ElseIf rbtFacturacionCliente.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_Cliente.rpt", mdlVariable.REPORTES, "Facturación por Cliente", strNumeroReporte, strFechaReporte, f_strDonde(), True)
        ElseIf rbtResumenArticulo.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_Articulo.rpt", mdlVariable.REPORTES, "Facturación por Artículo", strNumeroReporte, strFechaReporte, f_strDonde(), True)
        ElseIf rbtFacturacionVendedor.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_Vendedor_Resumen.rpt", mdlVariable.REPORTES, "Facturación por Vendedor", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtfacturaciondiaria.Checked Then
            ImprimirReporte("view_alm_factura", "Factura_diario.rpt", mdlVariable.REPORTES, "Facturación diario", strNumeroReporte, strFechaReporte, f_strDonde(), True)
         ElseIf rbtFacturacionMarca.Checked Then
            Call ImprimirReporte("view_alm_factura", "Factura_Marca.rpt", mdlVariable.REPORTES, "Facturación por Marca", strNumeroReporte, strFechaReporte, f_strDonde(), True)
        End If
        ' The flag is reset after the report call, so a later press of btnImprimir or other code
        ' that reads it sees 0 again.
        exporta = 0

    End Sub
#End Region
End Class
