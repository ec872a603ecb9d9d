' Lists the opening-balance vouchers of type SIP stored in con_encabezado_movimiento_sal_ini,
' shows the detail lines and totals of the selected voucher, and lets the user create, edit,
' delete or print one. Activated and Deactivate add and remove this form's buttons on the toolbar
' ts. A search fills dgvMovimiento, and entering a row fills dgv with its detail lines and dgv1
' with their totals. Editing copies those dgv rows into the registration dialog, and printing
' first stages the voucher in CON_IMPRIMIR_MOVIMIENTO inside a transaction so the report can read
' it. Each action first asks f_ActBarraGeneral for permissions, and losing select permission
' closes or disposes the form.
Imports SySTransacciones
Imports SySQLs
Imports SySFechas
Imports SySStrings
Imports SySNumericos
Imports SyScontroles

Public Class frmMovpresupuestoSaldoInicial
   Private m_intRow As Integer
   ''' <summary>
   ''' Set only in frm_Shown, so the permission check in frm_Activated runs on re-activations and
   ''' not on the first one, which frm_Shown handles itself.
   ''' </summary>
   Private m_blnMostrado As Boolean
   Private m_strSQL As String
   ''' <summary>
   ''' Result flag of ImprimirComprobante, read by tsmImprimir_Click to stop before loading the
   ''' report when staging failed.
   ''' </summary>
   Private m_blnImpreso As Boolean
   ''' <summary>
   ''' Refers to the last button VisibleMenu created; frm_Resize and tsmBuscar_Click use its Checked
   ''' state as the visibility switch of the search panel.
   ''' </summary>
   Private WithEvents tsb As ToolStripButton
   Private tsbSep As ToolStripSeparator

   ''' <summary>
   ''' Removes the buttons this form put on ts, so the buttons do not pile up when the form is
   ''' activated again; frm_Activated rebuilds them, and the two calls must stay paired.
   ''' </summary>
   Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
      VisibleMenu(False)
   End Sub

   ''' <summary>
   ''' ts is shown again and rebuilt each time the form regains focus.
   ''' </summary>
   Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
      ts.Visible = True
      VisibleMenu()
      If m_blnMostrado Then
         With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoSelect Then Me.Close()
         End With
      End If
   End Sub

   ''' <summary>
   ''' The image load runs under On Error Resume Next, so a missing image entry does not stop the
   ''' form from loading.
   ''' </summary>
   Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      On Error Resume Next
      btnBuscar.Image = frmImg.img.Images("Buscar")
      On Error GoTo 0
      With dgvMovimiento
         .AutoGenerateColumns = False
         ' The key and amount columns stay bound, because later code reads id_enc and vlr_doc from
         ' them, but they are hidden from the user.
         .Columns.Item("id_enc").Visible = False
         .Columns.Item("ret_enc").Visible = False
         .Columns.Item("iva_enc").Visible = False
         .Columns.Item("vlr_doc").Visible = False
      End With
      With dgv
         .AutoGenerateColumns = False
         .Columns.Item("item").Visible = False
         .Columns.Item("ide_detalle").Visible = False
         .Columns.Item("codigo_tercero").Visible = False
      End With
      ' Title is strCadena with only its first letter upper case, so "SALDO INICIAL" becomes
      ' "Saldo inicial"; frm_FormClosed clears strCadena.
      Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
   End Sub

   ''' <summary>
   ''' Builds or removes the toolbar buttons by name. Each button reuses the Click handler of the
   ''' matching menu item, and under On Error Resume Next a name that is not found when removing is
   ''' skipped.
   ''' </summary>
   Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
      On Error Resume Next
      ' tsb is left pointing at the Buscar button, whose Checked state frm_Resize reads.
      With ts
         If Visible Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = frmImg.img.Images("nuevo")
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            .Items.Add(tsb)
            tsmNuevo.Image = frmImg.img.Images("nuevo")

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            .Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = frmImg.img.Images("modificar")
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            .Items.Add(tsb)
            tsmModificar.Image = frmImg.img.Images("modificar")

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = frmImg.img.Images("eliminar")
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            .Items.Add(tsb)
            tsmEliminar.Image = frmImg.img.Images("eliminar")

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            .Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbBuscar"
            tsb.Text = "Buscar"
            tsb.Image = frmImg.img.Images("buscar")
            ' Carries the current visibility of the search panel into the rebuilt Buscar button,
            ' so the toggle survives deactivation.
            tsb.Checked = grp.Visible
            AddHandler tsb.Click, AddressOf tsmBuscar_Click
            .Items.Add(tsb)
            tsmBuscar.Image = frmImg.img.Images("buscar")

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep3"
            .Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbImprimir"
            tsb.Text = "Imprimir"
            tsb.Image = frmImg.img.Images("imprimir")
            AddHandler tsb.Click, AddressOf tsmImprimir_Click
            .Items.Add(tsb)
            tsmImprimir.Image = frmImg.img.Images("imprimir")

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            .Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = frmImg.img.Images("cerrar")
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            .Items.Add(tsb)
            tsb = .Items.Item("tsbBuscar")
         Else
            ' The names disposed here must match the names given above, or stale buttons would
            ' stay on ts.
            .Items.Item("tsbNuevo").Dispose()
            .Items.Item("tsbSep1").Dispose()
            .Items.Item("tsbModificar").Dispose()
            .Items.Item("tsbEliminar").Dispose()
            .Items.Item("tsbSep2").Dispose()
            .Items.Item("tsbBuscar").Dispose()
            .Items.Item("tsbSep3").Dispose()
            .Items.Item("tsbImprimir").Dispose()
            .Items.Item("tsbSep4").Dispose()
            .Items.Item("tsbCerrar").Dispose()
         End If
         tsmSalir.Image = frmImg.img.Images("salir")
      End With
   End Sub

   ''' <summary>
   ''' Centers grp at the top and gives tlp either the whole client area or the part below grp plus
   ''' a 4 pixel gap. With a client area of 1000 by 600 and grp at 400 wide and 80 high, grp.Left is
   ''' 300, and tlp starts at 84 with a height of 516.
   ''' </summary>
   Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
      ' Errors are skipped here, for example a Resize before VisibleMenu has assigned tsb.
      On Error Resume Next
      With grp
         .Top = 0
         .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
         .Visible = False
      End With

      If Not tsb.Checked Then
         With tlp
            .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
         End With
      Else
         grp.Visible = True
         With tlp
            .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
         End With
      End If

   End Sub

   ''' <summary>
   ''' Builds the header query for the selected search mode, binds the result to dgvMovimiento
   ''' sorted by Num_Enc, and then selects the last row.
   ''' </summary>
   Private Sub BuscarComprobante()
      Dim strSQL As String = ""
      If g_strTipoServidor = "SQL SERVER" Then
         strSQL = "SELECT * FROM con_encabezado_movimiento_sal_ini "
      ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
         strSQL = "SELECT * FROM con_encabezado_movimiento_sal_ini "
      End If

      ' Number mode limits the search to SIP vouchers of g_intAñoActual whose number starts with
      ' the typed text, so "00" matches "0012". Single quotes are doubled so the text stays inside
      ' the SQL literal. If neither radio button is checked, no WHERE clause is added.
      If rbtBuscar_0.Checked Then
         If g_strTipoServidor = "SQL SERVER" Then
            strSQL = strSQL & "WHERE COD_TMC= 'SIP' AND YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(txtNoComprobante.Text, "'", "''") & "%'"
         ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSQL = strSQL & "WHERE COD_TMC='SIP' AND extract (YEAR from FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(txtNoComprobante.Text, "'", "''") & "%'"
         End If
      ElseIf rbtBuscar_1.Checked Then
         ' Both range ends are checked before building the query, and focus goes to the first
         ' invalid field.
         If Not IsDate(mskFecha0.Text) Then
            MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
            mskFecha0.Focus()
            Exit Sub
         End If
         If Not IsDate(mskFecha1.Text) Then
            MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
            mskFecha1.Focus()
            Exit Sub
         End If
         ' The date-range search is limited to SIP, with no year filter. Dates are sent as
         ' yyyyMMdd text literals.
         strSQL = strSQL & " WHERE COD_TMC='SIP' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"
      End If
      With dgvMovimiento
         .DataSource = f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)
         .DataMember = "t"
         .Refresh()
      End With

      ' Moving the current cell to the last row raises RowEnter, which loads that voucher's
      ' details.
      If dgvMovimiento.RowCount > 0 Then
         dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
         dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
         dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
      End If
   End Sub

   ''' <summary>
   ''' Friend so tsmEliminar_Click can call it to refresh after deleting.
   ''' </summary>
   Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
      On Error GoTo Err_Renamed
      ' Both detail grids are emptied first so that no stale details remain when the search
      ' returns no rows.
      dgv.RowCount = 0
      dgv1.RowCount = 0
      BuscarComprobante()
      With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoSelect Then
            Me.Close()
         End If
      End With
      Exit Sub
Err_Renamed:
      f_blnError()
   End Sub

   ''' <summary>
   ''' Passes each input to ActDes together with the Checked state of the radio button for its
   ''' search mode, number text for mode 0 and the two dates for mode 1.
   ''' </summary>
   Private Sub ActivarObjetos()
      ActDes(txtNoComprobante, rbtBuscar_0.Checked)
      ActDes(mskFecha0, rbtBuscar_1.Checked)
      ActDes(mskFecha1, rbtBuscar_1.Checked)
   End Sub

   ''' <summary>
   ''' This and rbtBuscar_1_CheckedChanged both handle the same radio events. ActivarObjetos only
   ''' copies the Checked states, so repeated calls give the same result.
   ''' </summary>
   Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtBuscar_1.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged
      ActivarObjetos()
   End Sub

   ''' <summary>
   ''' After the permission check the form is maximized and flagged as shown, which turns on the
   ''' check in frm_Activated.
   ''' </summary>
   Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoSelect Then Me.Close()
      End With
      Me.WindowState = FormWindowState.Maximized
      m_blnMostrado = True
   End Sub

   ''' <summary>
   ''' Opens the registration dialog filled with the selected voucher and, on OK, runs the search
   ''' again. With no current row, the error goes to Err_Renamed.
   ''' </summary>
   Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
      On Error GoTo Err_Renamed
      Dim dt As DataTable

      ' Requires update permission and leaves without changes when it is missing.
      With f_ActBarraGeneral(f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoUpdate Then
            Exit Sub
         End If
      End With

      g_blnEditando = True
      g_blnGuardarEncabezado = True
      ' The header is read again by id_enc to get Fec_Enc and Vlr_Doc. The date is split into the
      ' day number, the upper-case month name and the year for the dialog fields.
      dt = f_dtDataTable("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE id_enc ='" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
      With frmMovimientopresupuestoSaldoInicialRegistro
         .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value
         .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
         .txtDia.Text = DateAndTime.Day(dt.Rows(0)("Fec_Enc"))
         .cboMes.Text = UCase(MonthName(Month(dt.Rows(0)("Fec_Enc")), False))
         .txtAño.Text = Year(dt.Rows(0)("Fec_Enc"))
         .txtDes.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
         .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
         .txtVlrDoc.Text = Format(dt.Rows(0)("Vlr_Doc"), "N2")
         Dim intIndice As Integer

         ' Copies each detail row of dgv into the dialog grid and adds up the dialog's totals. A
         ' debit row of 100 and a credit row of 100 give Deb 100.00, Cre 100.00 and Dif 0.00.
         For intIndice = 0 To dgv.RowCount - 1
            With .dgv
               .Rows.Add()
               With .Rows(intIndice)
                  .Cells("Codigo").Value = dgv.Rows(intIndice).Cells("codigo").Value
                  .Cells("debito").Value = dgv.Rows(intIndice).Cells("debito").Value
                  .Cells("credito").Value = dgv.Rows(intIndice).Cells("credito").Value
                  .Cells("cuenta").Value = dgv.Rows(intIndice).Cells("cuenta").Value
                  .Cells("nit").Value = dgv.Rows(intIndice).Cells("nit").Value
                  .Cells("tercero").Value = dgv.Rows(intIndice).Cells("tercero").Value
                  .Cells("item").Value = dgv.Rows(intIndice).Cells("item").Value
                  ' Str turns the number into text with a leading space for non-negative values.
                  .Cells("ide_detalle").Value = Str(dgv.Rows(intIndice).Cells("ide_detalle").Value)
                  .Cells("codigo_tercero").Value = dgv.Rows(intIndice).Cells("codigo_tercero").Value
               End With

            End With
            .lblDeb.Text = Format(f_Val(.lblDeb.Text) + dgv.Rows(intIndice).Cells("debito").Value, "N2")
            .lblCre.Text = Format(f_Val(.lblCre.Text) + f_Val(dgv.Rows(intIndice).Cells("credito").Value), "N2")
            .lblDif.Text = Format(f_Val(.lblDif.Text) + f_Val(dgv.Rows(intIndice).Cells("debito").Value) - f_Val(dgv.Rows(intIndice).Cells("credito").Value), "N2")
         Next

         .txtNro.Enabled = False
         ' The header id is stored in dIdEncabezado before the dialog opens.
         dIdEncabezado = dt.Rows(0)("Id_Enc")
         .Tag = Tag
         .g_strText = Me.Text
         If .ShowDialog() = DialogResult.OK Then
            BuscarComprobante()
         End If
      End With

      ' Permissions are checked again after the dialog, and the form is disposed when select
      ' permission is gone.
      With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoSelect Then
            Me.Dispose()
         End If
      End With
      Exit Sub
Err_Renamed:
      f_blnError()
   End Sub

   ''' <summary>
   ''' Shows or hides the search panel, marks the Buscar button to match, and lays the form out
   ''' again because frm_Resize reads that Checked state.
   ''' </summary>
   Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
      grp.Visible = Not grp.Visible
      tsb = ts.Items("tsbBuscar")
      tsb.Checked = grp.Visible
      frm_Resize(Me, New EventArgs)
      txtNoComprobante.Focus()
   End Sub

   ''' <summary>
   ''' Has no Handles clause; VisibleMenu wires it to the Cerrar button only.
   ''' </summary>
   Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      Me.Close()
   End Sub

   ''' <summary>
   ''' Hides ts, disposes the form and clears strCadena.
   ''' </summary>
   Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
      ts.Visible = False
      Me.Dispose()

      On Error Resume Next
      strCadena = ""
   End Sub

   ''' <summary>
   ''' Closes the parent window mdiContabilidad, not just this form.
   ''' </summary>
   Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
      mdiContabilidad.Close()
   End Sub

   Private Sub rbtBuscar_1_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBuscar_1.CheckedChanged
      ActivarObjetos()
   End Sub

   Public Sub New()
      InitializeComponent()

   End Sub

   ''' <summary>
   ''' Empties both detail grids on every row change. Details load only when the row's first cell
   ''' holds a value, so a row with an empty first cell leaves the grids empty.
   ''' </summary>
   Private Sub dgvMovimiento_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
      m_intRow = e.RowIndex
      dgv.RowCount = 0
      dgv1.RowCount = 0
      If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
         LlenarGrillasDetalles(e.RowIndex)
      End If
   End Sub

   ''' <summary>
   ''' Fills dgv with the detail lines of the voucher at intIndice, ordered by account code. dgv1
   ''' gets one row with the debit and credit totals, and lblT gets the document value in words.
   ''' </summary>
   Private Sub LlenarGrillasDetalles(intIndice As Integer)
      Dim dt As DataTable
      dt = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle_sal_ini WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;", g_strConexion)
      dgv.RowCount = 0

      ' The totals row starts at "0.00" and grows by each detail row's formatted amount. Debits of
      ' 1,500.00 and 250.00 leave 1,750.00 in the first cell.
      With dgv1
         dgv1.Rows.Add()
         .Rows(0).Cells(0).Value = "0.00"
         .Rows(0).Cells(1).Value = "0.00"
         .Rows(0).Cells(2).Value = "0.00"
      End With
      Dim strMoneda, strMoneda1 As String
      strMoneda = " " & monedapais
      strMoneda1 = monedapais1

      ' The header's vlr_doc is read here, before the loop below reuses intIndice as its counter
      ' and loses the header index.
      lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), strMoneda, strMoneda1))
      If dt.Rows.Count > 0 Then
         For intIndice = 0 To dt.Rows.Count - 1
            dgv.Rows.Add()
            With dgv.Rows(dgv.RowCount - 1)
               .Cells("codigo").Value = dt.Rows(intIndice)("cod_cue")
               .Cells("debito").Value = Format(dt.Rows(intIndice)("deb_det"), "N2")
               .Cells("credito").Value = Format(dt.Rows(intIndice)("cre_det"), "N2")
               .Cells("cuenta").Value = dt.Rows(intIndice)("nom_cue")
               .Cells("nit").Value = dt.Rows(intIndice)("nit_ter")
               .Cells("tercero").Value = dt.Rows(intIndice)("nom_ter")
               .Cells("item").Value = dt.Rows(intIndice)("item")
               .Cells("ide_Detalle").Value = dt.Rows(intIndice)("ide_det")
               .Cells("codigo_tercero").Value = dt.Rows(intIndice)("cod_ter")
               ' The header id, number and type are kept on every detail row, so tsmEliminar_Click
               ' can delete using whichever detail row is current.
               .Cells("id_encabezado").Value = dt.Rows(intIndice)("id_enc")
               .Cells("num_enc1").Value = dt.Rows(intIndice)("num_enc")
               .Cells("cod_tmc1").Value = dt.Rows(intIndice)("cod_tmc")
            End With

            With dgv1
               .Rows(0).Cells(0).Value = Format(f_Val(.Rows(0).Cells(0).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
               .Rows(0).Cells(1).Value = Format(f_Val(.Rows(0).Cells(1).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
            End With
         Next

      End If
   End Sub

   ''' <summary>
   ''' Opens the registration dialog for a new voucher once insert permission is granted.
   ''' </summary>
   Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
      Dim dt As DataTable
      With f_ActBarraGeneral(f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoInsert Then Exit Sub
      End With
      ' Opening a new voucher is refused when this query finds one SIP header dated in
      ' g_intAñoActual.
      dt = f_dtDataTable("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc ='SIP' " & " AND YEAR(FEC_ENC)=" & g_intAñoActual, g_strConexion)
      If dt.Rows.Count = 1 Then
         MsgBox("Ya existe el movimiento de saldo inicial, por lo tanto no se puede registrar más movimientos de este tipo. ", MsgBoxStyle.Information, g_strApp)
         Exit Sub
      End If
      ' The flag is cleared so the dialog works as new entry rather than edit.
      g_blnEditando = False

      With frmMovimientopresupuestoSaldoInicialRegistro
         .Tag = Me.Tag
         .g_strText = Me.Text
         If .ShowDialog() = DialogResult.OK Then
            BuscarComprobante()
         End If
      End With
      With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoSelect Then
            Me.Dispose()
         End If
      End With
   End Sub

   ''' <summary>
   ''' Needs select permission. Stages the current voucher, then loads the report file that matches
   ''' the form's Tag and binds it to the staging table.
   ''' </summary>
   Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
      With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoSelect Then
            Exit Sub
         End If
      End With
      On Error GoTo Err_Renamed
      With frmReporteNet
         Cursor.Current = Cursors.WaitCursor
         .Text = "Listado de Terceros por Código"

         ImprimirComprobante()
         ' Leaves with the arrow cursor when staging failed, so no report is opened on stale data.
         If Not m_blnImpreso Then Cursor.Current = Cursors.Arrow : Exit Sub

         With .g_Reporte
            ' The Tag "EGR" selects the egreso layout and sets its four signer formulas. Any other
            ' Tag selects the movement layout.
            If Me.Tag = "EGR" Then
               .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Egreso.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
               .DataDefinition.FormulaFields("Nombre_Gerente").Text = "'" & Replace(UCase(g_strNombreGerente), "'", "''") & "'"
               .DataDefinition.FormulaFields("Cargo_Gerente").Text = "'" & Replace(UCase(g_strCargoGerente), "'", "''") & "'"
               .DataDefinition.FormulaFields("Nombre_Tesorero").Text = "'" & Replace(UCase(g_strNombreTesorero), "'", "''") & "'"
               .DataDefinition.FormulaFields("Cargo_Tesorero").Text = "'" & Replace(UCase(g_strCargoTesorero), "'", "''") & "'"

            Else
               .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            End If

            ' Formula values are wrapped in single quotes with inner quotes doubled, so the report
            ' reads them as text literals.
            .DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
            .DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"

            .SetDataSource(f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
         End With
         Cursor.Current = Cursors.Arrow
         .ShowDialog()
      End With
      Exit Sub
Err_Renamed:
      f_blnError()
   End Sub

   ''' <summary>
   ''' Rebuilds CON_IMPRIMIR_MOVIMIENTO in one transaction so it holds only the current voucher. The
   ''' whole table is cleared, the voucher's view rows are copied in, and the value in words is
   ''' written into TOT_LET on every row. m_blnImpreso becomes True only after Commit.
   ''' </summary>
   Private Sub ImprimirComprobante()
      On Error GoTo Err_Renamed
      m_blnImpreso = False
      g_Tran = cn.BeginTransaction
      f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)
      f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, " &
       "OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " &
       "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, " &
       "COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE_SAL_INI WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & ";", cn, g_Tran)

      lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1))
      f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & lblT.Text & "';", cn, g_Tran)
      g_Tran.Commit()
      m_blnImpreso = True
      Exit Sub
Err_Renamed:
      ' DeshacerTransaccion runs only when f_blnError returns True.
      If f_blnError() Then DeshacerTransaccion(g_Tran)
   End Sub

   ''' <summary>
   ''' Deletes the selected voucher after delete permission and a confirmation whose default is No.
   ''' The budget reset, detail delete, cartera clearing and header delete run in one transaction,
   ''' followed by a fresh search.
   ''' </summary>
   Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
      Dim dt As DataTable
      With f_ActBarraGeneral(f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoDelete Then
            Exit Sub
         End If
      End With
      On Error GoTo Err_Renamed
      If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, g_strApp) = vbNo Then Exit Sub

      If dgvMovimiento.RowCount = 0 Then
         Exit Sub
      End If

      g_Tran = cn.BeginTransaction
      ' Zeroes the initial credit, debit and approved columns of every PRESUPUESTO row for
      ' g_intAñoActual.
      f_intSQL("UPDATE PRESUPUESTO SET cre_INI = 0, deb_INI = 0, apr_ini = 0 where anno_pre = '" & g_intAñoActual & "'", cn, g_Tran)

      ' Detail and cartera steps run only when the voucher has detail rows loaded in dgv.
      If dgv.RowCount <> 0 Then

      With dgv
         f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO_SAL_INI WHERE Id_enc =" & .Rows(.CurrentRow.Index).Cells("id_encabezado").Value & ";", cn, g_Tran)
         dt = f_dtDataTable("SELECT * FROM con_cartera_detalle WHERE num_movimiento =" & .Rows(.CurrentRow.Index).Cells("num_enc1").Value & " AND " & "tip_movimiento ='" & .Rows(.CurrentRow.Index).Cells("cod_tmc1").Value & "'", g_strConexion)
         ' Cartera rows that carry this voucher's number and type have their payment amount set to
         ' zero and their link fields cleared.
         If dt.Rows.Count <> 0 Then
            f_intSQL("UPDATE con_cartera_detalle SET vlr_abono = '0', tip_movimiento = '', num_movimiento ='', des_detalle ='' WHERE num_movimiento =" & .Rows(.CurrentRow.Index).Cells("num_enc1").Value & " AND " & "tip_movimiento ='" & .Rows(.CurrentRow.Index).Cells("cod_tmc1").Value & "'", cn, g_Tran)
         End If
      End With
      End If

      With dgvMovimiento
         f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO_SAL_INI WHERE Id_enc =" & .Rows(.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)
      End With

      ' btnBuscar_Click runs only after Commit, so the refreshed list no longer shows the deleted
      ' voucher.
      g_Tran.Commit()
      btnBuscar_Click(btnBuscar, New EventArgs)
      With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv), ts, tsmRegistro, dgvMovimiento)
         If Not .PermisoSelect Then
            Me.Close()
            Exit Sub
         End If

      End With

      Exit Sub
Err_Renamed:
      If f_blnError() Then DeshacerTransaccion(g_Tran)
   End Sub

   Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick

   End Sub

   Private Sub grp_Enter(sender As Object, e As EventArgs) Handles grp.Enter

   End Sub

   Private Sub dgvMovimiento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

   End Sub
End Class
