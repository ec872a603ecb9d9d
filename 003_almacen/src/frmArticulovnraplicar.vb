''' <summary>
''' Lets the user search inventory articles in the view_alm_articulo_vnr_contabilidad view, work out
''' per-row net realizable value adjustments in the grid, write the grid values back to
''' alm_articulo_vna_contabilidad, and post a VNR accounting voucher. BuscarArticulo fills
''' dgvArticulo, and calcular_vnr then fills the diferencia and total_ajustes cells and adds the
''' checked rows into the public field total. btnguardar opens the shared transaction g_Tran and
''' calls afecta_contabilidad, which inserts a header carrying total and then debit/credit detail
''' pairs. The detail step sets correcto to 1, and the handlers commit g_Tran only when correcto
''' equals 1 and roll it back otherwise.
''' </summary>
Public Class frmArticulovnraplicar

  Private m_strSQL As String  ' Guarda en la consulta SQL para mostrar articulos en el grid
  ''' <summary>
  ''' Index of the last grid row entered, refreshed by dgvArticulo_RowEnter.
  ''' </summary>
  Private m_intRow As Integer
  ''' <summary>
  ''' Becomes True at the end of the Shown handler, so Activated repeats the select-permission check
  ''' only on later activations and not on the first one that comes before Shown.
  ''' </summary>
  Private m_blnMostrado As Boolean
  ''' <summary>
  ''' VisibleMenu creates a new close button each time the form is activated and adds it to the
  ''' shared strip ts as tsbCerrar; deactivation disposes it by that name.
  ''' </summary>
  Private WithEvents tsb As ToolStripButton
  Private tsbSep As ToolStripSeparator
  ''' <summary>
  ''' Set by GuardarEncabezadoContabilidadniif: " " on entry, "0" when the voucher number is already
  ''' taken, "1" once the header may be written; afecta_contabilidad writes detail lines only on
  ''' "1".
  ''' </summary>
  Private ejecuta As String
  ''' <summary>
  ''' Voucher number for movement type VNR, one above the counter con_tmc of the working year; it
  ''' goes into the header and back into the counter.
  ''' </summary>
  Private lngNumeroComprobanteContabilidad As Long
  ''' <summary>
  ''' id_enc of the header just inserted, read back by voucher number; every detail line links to
  ''' it, and it keeps its previous value if the read-back finds no row.
  ''' </summary>
  Private lngIdeEncabezadoContabilidad As Long
  Public total As Double
  Public total1 As Double
  Public correcto As String



  ''' <summary>
  ''' Only the group combo is filled here; cboGrupo_SelectedIndexChanged fills the subgroup combo
  ''' once a group is chosen.
  ''' </summary>
  Sub New()

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    'Cargar el combo de Grupos
    LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)

  End Sub

  ''' <summary>
  ''' Concatenating with an empty string turns Nothing into "" before quotes are doubled, e.g.
  ''' O'Neil becomes O''Neil.
  ''' </summary>
  Private Function f_strSQLTexto(ByVal Valor As Object) As String

    'Duplicar comillas simples para usar el valor dentro de una cadena SQL
    f_strSQLTexto = Replace(Valor & "", "'", "''")

  End Function

  ''' <summary>
  ''' Returns the default False after the message when the grid is empty; otherwise True.
  ''' </summary>
  Private Function f_blnDatosCorrectos() As Boolean

    With dgvArticulo
      If .RowCount = 0 Then
        MsgBox("No exiten datos para guardar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
        Exit Function
      End If

    End With

    f_blnDatosCorrectos = True

  End Function

  ''' <summary>
  ''' Removes this form's toolbar buttons from the shared strip so other forms start with it empty.
  ''' </summary>
  Private Sub frmArticulovnraplicar_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
    VisibleMenu(False)
  End Sub

  ''' <summary>
  ''' Shows the shared strip, adds the close button, and after the first display closes the form if
  ''' the user has lost select permission on ARTICULO.
  ''' </summary>
  Public Sub frmArticulovnraplicar_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    Dim objPermisos As clsPermiso

    ts.Visible = True
    VisibleMenu(True)

    If m_blnMostrado Then
      objPermisos = f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion)

      If Not objPermisos.PermisoSelect Then
        Me.Close()
        Exit Sub
      End If
    End If

  End Sub

  ''' <summary>
  ''' Ties each search text box to its radio button through ActDes, using the radio's Checked state.
  ''' </summary>
  Private Sub ActivarObjetos()

    ActDes(txtCodigo, Me.rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
    ActDes(txtArticulo, Me.rbtArticulo.Checked, Nothing, "Vacio", "Vacio")

  End Sub

  'Descripción: Buscar el articulo dado

  Public Sub BuscarArticulo()

    'Construir la consulta SQL


    m_strSQL = "SELECT * FROM view_alm_articulo_vnr_contabilidad "
    ' Without a subgroup the filter is only a prefix match on code or name, e.g. typing 01 matches
    ' 0123 through LIKE '01%'; rows whose con_devolutivo is 'XXX' are left out; with neither radio
    ' checked no WHERE is added and the whole view is loaded.
    If cboSubgrupo.Text = "" Then

      If rbtCodigo.Checked Then
        m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & f_strSQLTexto(txtCodigo.Text) & "%'  AND con_devolutivo<>'XXX'"
      ElseIf rbtArticulo.Checked Then
        m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & f_strSQLTexto(txtArticulo.Text) & "%' AND con_devolutivo<>'XXX'"
      End If
    Else
      ' With a subgroup typed, the ItemData of the selected subgroup item is added as an exact
      ' cod_subgrupo match.
      If rbtCodigo.Checked Then
        m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & f_strSQLTexto(Me.txtCodigo.Text) & "%'  AND cod_subgrupo='" & Me.cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & "'and " + "con_devolutivo<>'XXX'"
      ElseIf rbtArticulo.Checked Then
        m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & f_strSQLTexto(Me.txtArticulo.Text) & "%' AND cod_subgrupo='" & Me.cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & "'and " + "con_devolutivo<>'XXX'"
      End If
    End If

    ' The grid is unbound and emptied before rebinding so the new DataSet fully replaces earlier
    ' results, and it is re-enabled because a save through tsmGuardar disables it.
    dgvArticulo.DataSource = Nothing
    dgvArticulo.Enabled = True
    dgvArticulo.RowCount = 0
    dgvArticulo.DataSource = f_dsDataSet(m_strSQL, "view_alm_articulo_vnr_contabilidad", cn, Nothing)
    dgvArticulo.DataMember = "view_alm_articulo_vnr_contabilidad"

    ' Calculation is offered only when the search returned rows; exit stays available either way.
    If dgvArticulo.RowCount > 0 Then

      btnsalir.Enabled = True
      btnAsignar.Enabled = True
    Else


      btnsalir.Enabled = True
      btnAsignar.Enabled = False

    End If

    f_blnError("")
  End Sub

  Private Sub rbtCodigo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtCodigo.CheckedChanged
    ActivarObjetos()
  End Sub

  Private Sub rbtArticulo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtArticulo.CheckedChanged
    ActivarObjetos()
  End Sub

  ''' <summary>
  ''' Image loading ignores errors so a missing image key does not stop the form from opening.
  ''' </summary>
  Private Sub frmArticulovnraplicar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    On Error Resume Next
    btnBuscar.Image = frmImg.img.Images("Buscar")
    btnguardar.Image = frmImg.img.Images("Guardar")
    btnAsignar.Image = frmImg.img.Images("flecha_abajo")
    On Error GoTo 0

    With dgvArticulo
      ' Only designer columns appear; later code reads cells by column name (aplica_vnr,
      ' total_ajustes, existencias and so on), so those columns must exist in the designer.
      .AutoGenerateColumns = False
    End With

  End Sub

  ''' <summary>
  ''' Errors are resumed so that looking up a button name that is absent from the strip, which gives
  ''' Nothing, is simply skipped when disposing.
  ''' </summary>
  Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

    On Error Resume Next

    With ts.Items
      If Visible Then
        'Mostrar barrita
        tsb = New ToolStripButton

        tsb.Name = "tsbCerrar"
        tsb.Text = "Cerrar"
        tsb.Image = frmImg.img.Images("cerrar")
        ' The handler is attached to each newly created button; the previous button was disposed
        ' on deactivation.
        AddHandler tsb.Click, AddressOf tsmCerrar_Click
        ts.Items.Add(tsb)

        'Cargar imagenes del tools
        tsmCerrar.Image = frmImg.img.Images("cerrar")
      Else
        ts.Items("tsbNuevo").Dispose()
        ts.Items("tsbSep1").Dispose()
        ts.Items("tsbGuardar").Dispose()
        ts.Items("tsbSep2").Dispose()
        ts.Items("tsbModificar").Dispose()
        ts.Items("tsbSep3").Dispose()
        ts.Items("tsbBuscar").Dispose()
        ts.Items("tsbSep4").Dispose()
        ts.Items("tsbImprimir").Dispose()
        ts.Items("tsbSep5").Dispose()
        ts.Items("tsbInsertarFila").Dispose()
        ts.Items("tsbEliminarFila").Dispose()
        ts.Items("tsbInsertarFila").Dispose()
        ts.Items("tsbSep6").Dispose()
        ts.Items("tsbCerrar").Dispose()

      End If

      With tsmSalir
        .Image = frmImg.img.Images("salir")
      End With

    End With

  End Sub

  ''' <summary>
  ''' Checks select permission, maximizes the window, then marks the form as shown for the Activated
  ''' handler.
  ''' </summary>
  Private Sub frmArticulovnraplicar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    Dim objPermisos As clsPermiso

    objPermisos = f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion)

    If Not objPermisos.PermisoSelect Then
      Me.Close()
    End If

    'Maximizar pantalla
    Me.WindowState = FormWindowState.Maximized

    'La forma fue mostrada
    m_blnMostrado = True

  End Sub

  Private Sub frmArticulovnraplicar_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
  End Sub

  Private Sub dgvArticulo_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvArticulo.CellBeginEdit

  End Sub

  Private Sub dgvArticulo_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvArticulo.RowEnter
    m_intRow = e.RowIndex
  End Sub

  Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
    ' The label sits right after the call, so both normal completion and an error reach
    ' f_blnError("").
    On Error GoTo Err_btnBuscar_Click

    BuscarArticulo()

Err_btnBuscar_Click:
    f_blnError("")

  End Sub

  ''' <summary>
  ''' Checks the voucher date and that there are rows before a transaction is opened, so an early
  ''' exit leaves no transaction behind.
  ''' </summary>
  Private Sub btnAsignar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAsignar.Click

    Dim intPos As Integer
    Dim Hora As Double
    Dim Salario As Double
    Dim ii As Integer

    ' VB labels are case-insensitive, so this target is the Err_btnSumar_Click label below.
    On Error GoTo ERR_btnSumar_Click

    If Not IsDate(mskfechacomprobante.Text) Then
      MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'", MsgBoxStyle.Information, g_strApp)
      mskfechacomprobante.Focus()
      Exit Sub

    End If

    If dgvArticulo.Rows.Count = 0 Then

      MsgBox("no hay calculos de VNR para guardar .", MsgBoxStyle.Information, g_strApp)
      Exit Sub

    End If

    g_Tran = cn.BeginTransaction

    ' total is zeroed so calcular_vnr adds up only the current grid; calcular_vnr itself changes
    ' only grid cells and total.
    total = 0
    calcular_vnr()

    If correcto = 1 Then
      g_Tran.Commit()
      correcto = 0
      total = 0
      MsgBox("VNR calculado con exito", MsgBoxStyle.Information, g_strApp)

    Else

      DeshacerTransaccion(g_Tran)

    End If

    btnsalir.Focus()

    Exit Sub

Err_btnSumar_Click:
    Dim strError As String = ""

    ' The shared transaction is rolled back only when f_blnError reports an error.
    If f_blnError(strError) Then

      DeshacerTransaccion(g_Tran)

    End If

  End Sub

  Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
    Me.Close()
  End Sub

  ''' <summary>
  ''' Saves every grid row with one UPDATE keyed by ide_registro inside g_Transaccion, after
  ''' checking the update permission, that rows exist, and user confirmation.
  ''' </summary>
  Private Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmGuardar.Click

    Dim objPermisos As clsPermiso
    Dim ii As Integer
    Dim intPos As Integer

    objPermisos = f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo)

    If Not f_ActBarraGeneral(objPermisos, ts, Me.tsmRegistro, dgvArticulo).PermisoInsert Then Exit Sub

    'Validar datos antes de guardar
    If Not f_blnDatosCorrectos() Then Exit Sub

    If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

    On Error GoTo Err_TsmGuardar

    ' No transaction is opened until permission, data and confirmation checks have passed, so
    ' those exits need no rollback.
    g_Transaccion = cn.BeginTransaction

    With dgvArticulo
      For ii = 0 To .RowCount - 1
        ' Text fields pass through f_strSQLTexto and numeric fields through f_Val; the table
        ' column vna receives the grid's vnr cell.
        f_intSQL("UPDATE alm_articulo_vna_contabilidad SET" & _
            " debito_codigo= '" & f_strSQLTexto(.Rows(ii).Cells("debito_codigo").Value) & "', " & _
               "debito_cuenta= '" & f_strSQLTexto(.Rows(ii).Cells("debito_cuenta").Value) & "', " & _
               "credito_codigo= '" & f_strSQLTexto(.Rows(ii).Cells("credito_codigo").Value) & "', " & _
               "credito_cuenta= '" & f_strSQLTexto(.Rows(ii).Cells("credito_cuenta").Value) & "', " & _
               "precio_estimado_venta= '" & f_strSQLTexto(.Rows(ii).Cells("precio_estimado_venta").Value) & "', " & _
               "valor_estimado= '" & f_Val(.Rows(ii).Cells("valor_estimado").Value) & "', " & _
               "rango_promedio= '" & f_Val(.Rows(ii).Cells("rango_promedio").Value) & "', " & _
               "porcentaje= '" & f_Val(.Rows(ii).Cells("porcentaje").Value) & "', " & _
               "valor= '" & f_Val(.Rows(ii).Cells("valor").Value) & "', " & _
                "porcentaje_gasto= '" & f_Val(.Rows(ii).Cells("porcentaje_gasto").Value) & "', " & _
                "valor_gasto= '" & f_Val(.Rows(ii).Cells("valor_gasto").Value) & "', " & _
                "vna= '" & f_Val(.Rows(ii).Cells("vnr").Value) & "' " & _
                "WHERE ide_registro= '" & f_Val(.Rows(ii).Cells("ide_registro").Value) & "'", cn, g_Transaccion)

      Next
    End With

    g_Transaccion.Commit()
    ' After commit the grid and calculation button are disabled until a new search re-enables
    ' them.
    btnAsignar.Enabled = False
    dgvArticulo.Enabled = False


    Exit Sub

Err_TsmGuardar:
    Dim strError As String = ""

    If f_blnError(strError) Then

      DeshacerTransaccion(g_Transaccion)

    End If

  End Sub

  Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As EventArgs)
  End Sub


  ''' <summary>
  ''' Hides the shared strip so it does not stay visible after this form closes.
  ''' </summary>
  Private Sub frmArticulovnraplicar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ts.Visible = False
    MyBase.Dispose()
  End Sub

  Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
    Me.Close()
  End Sub

  Private Sub tsmCerrar_Click_1(sender As Object, e As EventArgs) Handles tsmCerrar.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Always returns True.
  ''' </summary>
  Private Function f_blnDatosCorrectosAsignar() As Boolean

    f_blnDatosCorrectosAsignar = True

  End Function

  Private Sub cboTipoIngreso_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    'Activar los artículo cuando cambia el combo
    On Error Resume Next
    dgvArticulo.DataSource = Nothing
  End Sub

  ''' <summary>
  ''' Enter moves to the next control only when a subgroup item is actually selected.
  ''' </summary>
  Private Sub cboSubgrupo_KeyUp(sender As Object, e As KeyEventArgs) Handles cboSubgrupo.KeyUp

    If e.KeyCode = Keys.Enter And Not cboSubgrupo.SelectedIndex = -1 Then
      SendKeys.Send("{tab}")

    End If

  End Sub

  ''' <summary>
  ''' Leaving the subgroup combo with text in it moves focus to the code box.
  ''' </summary>
  Private Sub cboSubgrupo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboSubgrupo.Leave

    If cboSubgrupo.Text <> "" Then
      txtCodigo.Focus()

    End If

  End Sub

  Private Sub grp_Enter(sender As Object, e As EventArgs) Handles grp.Enter

  End Sub

  ''' <summary>
  ''' Loads only the subgroups of the chosen group, matched by the group item's ItemData.
  ''' </summary>
  Private Sub cboGrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGrupo.SelectedIndexChanged

    'Cargar el combo de Subgrupos
    If cboGrupo.Text <> "" Then
      Dim strTabla As String = "alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo"
      Dim strColumnas As String = "cod_subgrupo + ' -> ' +  nom_subgrupo"
      Dim strOrden As String = "cod_subgrupo"
      Dim strCondicion As String = "alm_grupo.cod_grupo ='" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'"
      Dim strCampoID As String = "nom_subgrupo"

      LlenarObjeto(strTabla, strColumnas, strOrden, strCondicion, strCampoID, cboSubgrupo, g_strConexion, -1)
    End If

  End Sub

  ''' <summary>
  ''' Copies the select-all state into every row's aplica_vnr cell; Resume Next lets the loop
  ''' continue past any cell that fails.
  ''' </summary>
  Private Sub chkseleccionartodovna_CheckedChanged(sender As Object, e As EventArgs) Handles chkseleccionartodovna.CheckedChanged
    On Error Resume Next
    Dim intpos As Integer
    With dgvArticulo
      For intPos = 0 To .RowCount - 1
        .Rows(intPos).Cells("aplica_vnr").Value = chkseleccionartodovna.Checked
      Next
    End With

  End Sub
  Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click

    Me.Close()

  End Sub

  ''' <summary>
  ''' correcto starts at 0 so a failed or empty posting leads the caller to roll back; details are
  ''' written only after the header succeeded and set lngIdeEncabezadoContabilidad.
  ''' </summary>
  Private Sub afecta_contabilidad()

    correcto = 0
    GuardarEncabezadoContabilidadniif()
    If ejecuta = "1" Then
      GuardarDetallesContabilidadniif()
    End If

  End Sub

  Private Sub GuardarEncabezadoContabilidadniif()

    Dim rsEncabezado As DataSet
    Dim rsEncabezado1 As DataSet
    ejecuta = " "
    ' Consulta el numero del tipo de comprobante

    rsEncabezado = f_dsDataSet("SELECT * FROM con_tipo_movimiento WHERE cod_tmc = 'VNR' and anno= " & g_intAñoTrabajo & " ", "con_tipo_movimiento", cn, g_Tran)


    ' Reads the VNR counter of the working year (Rows(0) needs such a row) and adds one, e.g.
    ' counter 41 gives voucher 42, padded to eight digits by f_strCompletarCeros.
    lngNumeroComprobanteContabilidad = f_strCompletarCeros(rsEncabezado.Tables(0).Rows(0).Item("con_tmc") + 1, 8)

    ' A voucher number already used for VNR stops the posting with ejecuta "0", which leaves
    ' correcto at 0 so the caller rolls back.
    If f_blnEncontrado("con_encabezado_movimiento", "num_enc = '" & lngNumeroComprobanteContabilidad & "' and cod_tmc='VNR'", "num_enc", g_strConexion) = True Then
      MsgBox("El número de comprobante contable ya se encuentra asignado.", MsgBoxStyle.Information, g_strApp)
      ejecuta = "0"
      Exit Sub
    Else
      ejecuta = "1"
    End If

    ' Guarda el encabezado de contabilidad y actualiza el numero de comprobante

    f_intSQL("INSERT INTO con_encabezado_movimiento(ID_ENC, num_enc, " &
             "cod_tmc, id_tmc, fec_enc, COD_TER, DEB_ENC, CRE_ENC, " &
             "DES_ENC,NUM_DOC, FEC_DOC, VLR_DOC, COD_RET, num_orden_egreso, OBS_ENC) " &
             "VALUES('" & f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & "','" & lngNumeroComprobanteContabilidad & "','" & "VNR" & "' ,'" &
             rsEncabezado.Tables(0).Rows(0).Item("id_tmc") & "','" &
             Format(CDate(mskfechacomprobante.Text), "yyyyMMdd") & "','" & g_strCodigoEntidad & "','" & (Str(total)) & "','" & (Str(total)) & "','" &
             "COMPROBANTE DE DETERIORO DE INVNETARIO" & "','" & "" & "','" & Format(CDate(mskfechacomprobante.Text), "yyyyMMdd") & "','" & (Str(total)) & "','" & "" & "','" & "" & "','" & "COMPROBANTE DE DETERIORO DE INVENTARIO" & "')", cn, g_Tran)

    'Actualiza el numero del comprobante

    f_intSQL("UPDATE con_tipo_movimiento SET " &
             "con_tmc='" & lngNumeroComprobanteContabilidad & "' WHERE cod_tmc='VNR' and anno = " & g_intAñoTrabajo & " ;", cn, g_Tran)

    ' Header debit, credit and document value all equal total, written with Str, which uses a
    ' period as decimal separator, e.g. 1500.5 gives " 1500.5"; dates are stored as yyyyMMdd.
    g_blnGuardarEncabezado = True

    ' Reads the header back inside the same transaction to obtain its id_enc for the detail lines.
    rsEncabezado1 = f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE Cod_Tmc ='VNR'  AND Num_Enc =" & lngNumeroComprobanteContabilidad, "con_encabezado_movimiento", cn, g_Tran)

    If rsEncabezado1.Tables(0).Rows.Count > 0 Then

      lngIdeEncabezadoContabilidad = rsEncabezado1.Tables(0).Rows(0).Item("id_enc")

    End If

  End Sub

  ''' <summary>
  ''' Writes a credit/debit pair for each row that has an article code, total_ajustes above zero and
  ''' aplica_vnr checked; item numbers run on across rows, e.g. two qualifying rows give items 1 to
  ''' 4.
  ''' </summary>
  Private Sub GuardarDetallesContabilidadniif()

    Dim fila As Integer
    Dim intConsecutivoItem As Integer

    With dgvArticulo
      correcto = 0
      intConsecutivoItem = 1
      For fila = 0 To .RowCount - 1

        ' Verificar si el artículo aplica
        If .Rows(fila).Cells("cod_articulo").Value <> "" Then

          If f_Val(.Rows(fila).Cells("total_ajustes").Value) > 0 And dgvArticulo("aplica_vnr", fila).Value = True Then

            'Guarda el Detalle de Contabilidad inicio
            ' This is the first line of the pair: total_ajustes is credited to the row's credit
            ' account, with tradicional 'S'.
            f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO(ide_det, id_enc, cod_ter, item, cod_cue, " &
                "nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, " &
                "cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det, num_factura, tradicional, cod_tmc) " &
                "VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & lngIdeEncabezadoContabilidad & "','" & g_strCodigoEntidad & "','" & intConsecutivoItem & "','" & (f_strSQLTexto(.Rows(fila).Cells("credito_codigo").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("credito_cuenta").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("credito_codigo").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("credito_cuenta").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("cod_articulo").Value) & "','" & "0" & "','" & Str(f_Val(.Rows(fila).Cells("total_ajustes").Value)) & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "" & "','" & "N" & "','" & "" & "','" & "S" & "','" & "VNR") & "')", cn, g_Tran)

            intConsecutivoItem = intConsecutivoItem + 1
            ' The second line of the pair debits the row's debit account with the same
            ' total_ajustes, with tradicional 'N', so each pair balances.
            f_intSQL("INSERT INTO CON_DETALLE_MOVIMIENTO(ide_det, id_enc, cod_ter, item, cod_cue, " &
                  "nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, " &
                  "cre_det, bas_gra, cod_afe, num_afe, cod_pre, deb_pre, cre_pre, num_reg, reg_det, num_factura, tradicional, cod_tmc) " &
                  "VALUES('" & f_strMaximoMas1("con_detalle_movimiento", "ide_det", cn, g_Tran) & "','" & lngIdeEncabezadoContabilidad & "','" & g_strCodigoEntidad & "','" & intConsecutivoItem & "','" & (f_strSQLTexto(.Rows(fila).Cells("debito_codigo").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("debito_cuenta").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("debito_codigo").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("debito_cuenta").Value) & "','" & f_strSQLTexto(.Rows(fila).Cells("cod_articulo").Value) & "','" & Str(f_Val(.Rows(fila).Cells("total_ajustes").Value)) & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "0" & "','" & "" & "','" & "N" & "','" & "" & "','" & "N" & "','" & "VNR") & "')", cn, g_Tran)

            intConsecutivoItem = intConsecutivoItem + 1
            ' correcto becomes 1 once at least one pair is written; with no qualifying row it
            ' stays 0 and the caller also rolls back the header.
            correcto = 1

          End If

        End If

      Next fila
    End With


  End Sub

  ''' <summary>
  ''' For each row with stock above zero, diferencia is valor_estimado minus vnr. When diferencia is
  ''' positive, total_ajustes is diferencia times existencias. For example, 12 - 10 = 2, and 2 * 5
  ''' units = 10. Rows with no stock keep whatever total_ajustes they already had; rows whose
  ''' diferencia is not positive get zero.
  ''' </summary>
  Public Sub calcular_vnr()
    Dim ii As Integer

    With dgvArticulo
      For ii = 0 To .RowCount - 1

        ' Rows with zero or negative stock also keep their existing diferencia.
        If f_Val(.Rows(ii).Cells("existencias").Value) > 0 Then

          ' CAlcular la diferencia
          .Rows(ii).Cells("diferencia").Value = f_Val(.Rows(ii).Cells("valor_estimado").Value) - f_Val(.Rows(ii).Cells("vnr").Value)

          If f_Val(.Rows(ii).Cells("diferencia").Value) > 0 Then

            ' CAlcular total ajustes

            .Rows(ii).Cells("total_ajustes").Value = f_Val(.Rows(ii).Cells("diferencia").Value * .Rows(ii).Cells("existencias").Value)

          Else

            .Rows(ii).Cells("total_ajustes").Value = 0

          End If

        End If

        ' Only rows whose aplica_vnr box is checked add their total_ajustes to total. Total
        ' becomes the header's debit, credit and document value. It is reset to zero before each
        ' calculation and after a successful commit.
        If dgvArticulo("aplica_vnr", ii).Value = True Then
          total = total + f_Val(.Rows(ii).Cells("total_ajustes").Value)
        End If

      Next ii

    End With

  End Sub

  Private Sub dgvArticulo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulo.CellContentClick


  End Sub

  ''' <summary>
  ''' Posts the VNR voucher from the current grid and total: checks the date and rows, shows the
  ''' once-a-year reminder, asks for confirmation, then runs afecta_contabilidad inside g_Tran.
  ''' </summary>
  Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click

    On Error GoTo ERR_btnSumar_Click

    If Not IsDate(mskfechacomprobante.Text) Then
      MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'", MsgBoxStyle.Information, g_strApp)
      mskfechacomprobante.Focus()
      Exit Sub

    End If

    If dgvArticulo.Rows.Count = 0 Then

      MsgBox("no hay calculos de VNR para guardar .", MsgBoxStyle.Information, g_strApp)
      Exit Sub

    End If

    MsgBox("Recuerde que solo debe generar un comprobante anual a 1 de enero de cada año .", MsgBoxStyle.Information, g_strApp)

    If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
    ' The transaction starts only after the user confirms, so answering No needs no rollback.
    g_Tran = cn.BeginTransaction

    afecta_contabilidad()

    ' Commits only when detail lines were written; total is then zeroed for the next calculation.
    If correcto = 1 Then
      g_Tran.Commit()
      correcto = 0
      total = 0
      MsgBox("Comprobante contable realizado con exito", MsgBoxStyle.Information, g_strApp)

    Else

      DeshacerTransaccion(g_Tran)

    End If

    btnsalir.Focus()

    Exit Sub

Err_btnSumar_Click:
    Dim strError As String = ""

    ' Any runtime error during posting rolls back the header and all lines together when
    ' f_blnError reports it.
    If f_blnError(strError) Then

      DeshacerTransaccion(g_Tran)

    End If

  End Sub

  ''' <summary>
  ''' Exports the grid rows to a csv file with ';' as separator through f_blnExportarArchivoPlano,
  ''' or reports that there is nothing to export.
  ''' </summary>
  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    ' Si no hay columns no hay registros que exportar
    Cursor.Current = Cursors.WaitCursor

    If Me.dgvArticulo.RowCount > 0 Then
      f_blnExportarArchivoPlano(Me.dgvArticulo, "", ";"c, True, True, True, Nothing, "csv", True, True)

    Else
      MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)

    End If

  End Sub
End Class
