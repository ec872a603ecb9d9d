' A Windows Forms screen lists the accounting voucher headers of one movement type and shows the
' detail lines and debit/credit totals of the selected header. On activation it adds toolbar
' buttons to ts that call the menu handlers, and on deactivation it removes them. Searching fills
' the header grid from a view chosen by g_strTipoServidor, filtered by the movement type held in
' Me.Tag. Selecting a header row loads its detail grid, and Modify copies that grid into the
' registration dialog. Delete and print write through the shared connection cn inside the shared
' transaction g_Tran, and after most actions a fresh Select permission check may close the form.
Imports SySObjects
Public Class frmMovContabilidadDiario
    ''' <summary>
    ''' Index of the last header row entered, set by dgvMovimiento_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check on the first
    ''' activation, when frm_Shown does that check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Set by ImprimirComprobante only after its transaction commits; tsmImprimir_Click stops when
    ''' it is False.
    ''' </summary>
    Private m_blnImpreso As Boolean
    ''' <summary>
    ''' Reused for every toolbar button created in VisibleMenu. VisibleMenu and tsmBuscar_Click
    ''' leave it on the Buscar button, whose Checked state frm_Resize reads.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removes the buttons that frm_Activated added, so each activation starts from none and
    ''' buttons are never duplicated on ts.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(Visible:=False)
    End Sub

    ''' <summary>
    ''' Shows ts and rebuilds its buttons on every activation. After the first display it also
    ''' rechecks Select permission, so the form closes if access was lost while another window was
    ''' active.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        Call VisibleMenu(Visible:=True)
        If m_blnMostrado Then
            Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
            With Permiso
                ' Only the PermisoSelect flag of the returned object decides whether the form
                ' stays open.
                If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then
                    Me.Close()
                End If
            End With
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Si la imagen no existe, utiliza la predeterminada
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images("Buscar")
        ' Normal error handling is restored here, so a missing grid column name below raises an
        ' error instead of being skipped.
        On Error GoTo 0
        With Me.dgvMovimiento
            ' Only the designer columns are kept, so binding a view result does not add a column
            ' for each of its fields.
            .AutoGenerateColumns = False
            .Columns.Item("id_enc").Visible = False
            .Columns.Item("ret_enc").Visible = False
            .Columns.Item("iva_enc").Visible = False
            .Columns.Item("vlr_doc").Visible = False
        End With
        With Me.dgv
            .AutoGenerateColumns = False
            .Columns.Item("item").Visible = False
            .Columns.Item("ide_detalle").Visible = False
            .Columns.Item("codigo_tercero").Visible = False
        End With
        ' The title comes from the global strCadena with only its first letter upper case, e.g.
        ' "COMPROBANTE DIARIO" becomes "Comprobante diario"; frm_FormClosed clears strCadena
        ' afterwards.
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
    End Sub
    ''' <summary>
    ''' Adds or removes the form's toolbar buttons on ts. Because errors resume, a button name
    ''' missing in the removal branch is skipped and the other buttons are still disposed.
    ''' </summary>
    Private Sub VisibleMenu(ByVal Optional Visible As Boolean = True)
        'Si no existe la imagen especificada deja la predeterminada de la App
        On Error Resume Next
        With ts
            If Visible Then
                'Nuevo registro
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                ' The toolbar button and the menu item run the same handler, so both paths apply
                ' the same permission checks.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                'Agrega imagen del menu nuevo...
                tsmNuevo.Image = frmImg.img.Images("nuevo")
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")
                'Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'Buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' Checked carries the search panel's visibility across activations, since
                ' frm_Resize hides grp and shows it again only when this button is checked.
                tsb.Checked = Me.grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'Cerrar...
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' frm_Resize reads tsb.Checked, so tsb is left on the Buscar button.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else 'Los elimina.
                ' Each item is found by the name given in the add branch, so the two branches must
                ' use the same names. Disposing an item also removes it from the ToolStrip.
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
            ' Runs on both branches, so the Salir menu item gets its image whether buttons are
            ' added or removed.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    ''' <summary>
    ''' Puts the search panel grp at the top, horizontally centred, and fits tlp to whatever client
    ''' area is left.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Errors are skipped so that one failed layout step does not stop the rest of the resize.
        On Error Resume Next
        With grp
            .Top = 0
            ' Centres the panel, e.g. a client width of 1000 and a panel width of 400 give Left =
            ' 300.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        'Siempre vamos a ajustarlo a todo el formulario.
        If tsb.Checked = False Then
            With tlp
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With tlp
                ' Leaves a 4-pixel gap under the panel, e.g. client height 600 and panel height 80
                ' give tlp Top 84 and Height 516.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Builds the header query from the radio-button mode and binds its result to dgvMovimiento. If
    ''' neither mode is checked, the view is read without a WHERE clause.
    ''' </summary>
    Private Sub BuscarComprobante()
        Dim strSQL As String = ""
        If g_strTipoServidor = "SQL SERVER" Then
            strSQL = "SELECT * FROM view_con_encabezado_tipo_movimiento "
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSQL = "SELECT * FROM view_con_enc_tipo_movimiento "
        End If
        ' Number mode keeps headers of the current year (g_intAñoActual) whose number starts with
        ' the typed text, e.g. "12" matches "12", "120" and "1234". Quotes are doubled so typed
        ' text cannot end the SQL literal.
        If rbtBuscar_0.Checked Then
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL = strSQL & "WHERE COD_TMC='" & Replace(Convert.ToString(Me.Tag), "'", "''") & "' AND " & "YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(Me.txtNoComprobante.Text, "'", "''") & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = strSQL & "WHERE COD_TMC='" & Replace(Convert.ToString(Me.Tag), "'", "''") & "' AND " & "extract (YEAR from FEC_ENC) =" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(Me.txtNoComprobante.Text, "'", "''") & "%'"
            End If
        ElseIf Me.rbtBuscar_1.Checked Then
            ' An invalid date exits before any query runs, so the grid keeps its previous rows.
            If Not IsDate(mskFecha0.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
                Me.mskFecha0.Focus()
                Exit Sub
            End If
            If Not IsDate(mskFecha1.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
                Me.mskFecha1.Focus()
                Exit Sub
            End If
            ' BETWEEN includes both end dates, limited to the movement type in Me.Tag, and each
            ' date is sent in a form the server reads the same under any date setting.
            strSQL = strSQL & " WHERE COD_TMC='" & Replace(Convert.ToString(Me.Tag), "'", "''") & "' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), If(g_strTipoServidor = "FIREBIRDSQL", "yyyy-MM-dd", "yyyyMMdd")) & "' AND '" & Format(CDate(mskFecha1.Text), If(g_strTipoServidor = "FIREBIRDSQL", "yyyy-MM-dd", "yyyyMMdd")) & "'"
        End If
        With dgvMovimiento
            ' The query runs on cn within g_Tran, and the result is bound through the table name
            ' "t". The ORDER BY is appended in every mode.
            .DataSource = SqlS.f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran) : .DataMember = "t" : .Refresh()
        End With
        'Cada vez que realiza la busqueda lo muevo al final
        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo ErrHandler
        ' Both detail grids are emptied first because a search that returns no rows raises no
        ' RowEnter to clear them.
        dgv.RowCount = 0 : dgv1.RowCount = 0
        Call BuscarComprobante()
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then
                Me.Close()
            End If
        End With
' This label is also reached after a normal run, so f_blnError is called on every path.
ErrHandler:
        Dim strMensaje As String = ""
        f_blnError(strMensaje)
    End Sub
    ''' <summary>
    ''' Enables the voucher-number box for number mode and the two date boxes for date-range mode.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtNoComprobante, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFecha0, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFecha1, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' A change on either radio button re-applies which search inputs are enabled.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged
        Call ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Checks Select permission before the form is maximized. m_blnMostrado is set last, so
    ''' frm_Activated starts rechecking only after this first display.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then
                Me.Close()
            End If
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Opens the registration dialog filled from the selected header and its loaded detail lines,
    ''' after checking update permission and that the voucher's period is open.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmModificar.Click
        Dim dtEncabezado As DataTable = Nothing
        On Error GoTo ErrHandler
        Dim Permiso As clsPermiso = SqlS.f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoUpdate = False Then Exit Sub
        End With
        ' A False result from the closed-period check stops the edit before any shared flag is
        ' set.
        If Procedimientos.f_dblPeriodoCerrado(CStr(dgvMovimiento.Item("fec_enc", dgvMovimiento.CurrentRow.Index).Value), "0") = False Then Exit Sub
        ' g_blnEditando set to True marks the edit path. tsmNuevo_Click sets it to False before
        ' showing the same dialog.
        g_blnEditando = True : g_blnGuardarEncabezado = True
        If g_strTipoServidor = "SQL SERVER" Then
            ' The header is read again by id_enc, so the day, month, year and document value come
            ' from the database and not from the grid.
            dtEncabezado = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_tipo_movimiento WHERE id_enc ='" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            dtEncabezado = SqlS.f_dtDataTable("SELECT * FROM view_con_enc_tipo_movimiento WHERE id_enc ='" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
        End If
        With frmMovimientoContabilidadDiarioRegistro
            .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
            .txtDia.Text = DateAndTime.Day(CDate(dtEncabezado.Rows(0)!Fec_Enc))
            ' Uses the current culture's full month name in upper case, e.g. month 3 gives "MARZO"
            ' under a Spanish culture.
            .cboMes.Text = UCase(MonthName(Month(CDate(dtEncabezado.Rows(0)!Fec_Enc)), False))
            .txtAño.Text = Year(CDate(dtEncabezado.Rows(0)!Fec_Enc))
            .txtDetalle.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
            .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
            .txtVlrDoc.Text = Format(dtEncabezado.Rows(0)!Vlr_Doc, "N2")
            Dim i As Integer
            ' Copies each row of dgv, filled by LlenarGrillasDetalles for the current header, into
            ' the dialog's grid at the same index.
            For i = 0 To dgv.RowCount - 1
                .dgv.Rows.Add()
                With .dgv.Rows(i)
                    .Cells("Codigo").Value = dgv.Rows(i).Cells("codigo").Value
                    .Cells("debito").Value = dgv.Rows(i).Cells("debito").Value
                    .Cells("credito").Value = dgv.Rows(i).Cells("credito").Value
                    .Cells("cuenta").Value = dgv.Rows(i).Cells("cuenta").Value
                    .Cells("Codigoniif").Value = dgv.Rows(i).Cells("codigoniif").Value
                    .Cells("cuentaniif").Value = dgv.Rows(i).Cells("cuentaniif").Value
                    .Cells("nit").Value = dgv.Rows(i).Cells("nit").Value
                    .Cells("tercero").Value = dgv.Rows(i).Cells("tercero").Value
                    .Cells("cod_costo").Value = dgv.Rows(i).Cells("cod_costo").Value
                    .Cells("item").Value = dgv.Rows(i).Cells("item").Value
                    ' Str puts a leading space before a positive number, e.g. 15 becomes " 15".
                    .Cells("ide_detalle").Value = Str(dgv.Rows(i).Cells("ide_detalle").Value)
                    .Cells("codigo_tercero").Value = dgv.Rows(i).Cells("codigo_tercero").Value
                    .Cells("descripcion_detalle").Value = dgv.Rows(i).Cells("descripcion_detalle").Value
                End With
                ' Running totals start from the dialog labels' current text. The difference is
                ' debits minus credits, e.g. one 100 debit and one 100 credit end at 0.00.
                .lblDeb.Text = Format(f_Val(.lblDeb.Text) + dgv.Rows(i).Cells("debito").Value, "N2")
                .lblCre.Text = Format(f_Val(.lblCre.Text) + f_Val(dgv.Rows(i).Cells("credito").Value), "N2")
                .lblDif.Text = Format(f_Val(.lblDif.Text) + f_Val(dgv.Rows(i).Cells("debito").Value) - f_Val(dgv.Rows(i).Cells("credito").Value), "N2")
            Next
            .txtNro.Enabled = False
            ' Stores the header id in dIdEncabezado before the dialog is shown.
            dIdEncabezado = dtEncabezado.Rows(0)!Id_Enc
            .g_strText = Me.Text : .Tag = Me.Tag
            .btnQuitar.Enabled = False
            ' The header list is queried again only when the dialog returns OK.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call BuscarComprobante()
            End If
        End With
        Permiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            ' If Select permission is gone after the edit, the form is disposed.
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then Me.Dispose()
        End With
ErrHandler:
        Dim strMensaje As String = ""
        f_blnError(strMensaje)
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        Me.grp.Visible = Not grp.Visible
        ' frm_Resize reads tsb.Checked, so tsb is pointed at the Buscar button before the
        ' resize call below.
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = Me.grp.Visible
        ' Called directly so the layout changes at once to match the new panel state.
        Call frm_Resize(Me, New System.EventArgs)
        txtNoComprobante.Focus()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only through the Cerrar toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar, disposes the form and clears strCadena, the global that frm_Load
    ''' uses for the title.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
        'Se libera la variable global
        On Error Resume Next
        strCadena = ""
    End Sub

    ''' <summary>
    ''' Closes the MDI parent, which ends this form along with the rest of the application window.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiContabilidad.Close()
    End Sub

    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged
        Call ActivarObjetos()
    End Sub
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Clears both detail grids on each row change, then loads details only when the row's first
    ''' cell holds a value.
    ''' </summary>
    Private Sub dgvMovimiento_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        Me.m_intRow = e.RowIndex : dgv.RowCount = 0 : dgv1.RowCount = 0
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value Is Nothing = False Then
            Call LlenarGrillasDetalles(e.RowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Fills dgv with the header's detail lines ordered by account code, and keeps a single totals
    ''' row in dgv1: cell 0 debits, cell 1 credits, cell 2 their difference.
    ''' </summary>
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;", g_strConexion)
        'Se limpia la grilla de los detalles
        dgv.RowCount = 0
        With dgv1
            'Se limpia la grilla de totales.
            dgv1.Rows.Add()
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
        End With
        'Pasamos el segundo parametro a 0 --> Mayusculas 1--> minusculas
        lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1 & "", 0))
        If dt.Rows.Count > 0 Then
            Dim x As Integer
            For x = 0 To dt.Rows.Count - 1
                'Agrego la nueva fila a la grilla
                dgv.Rows.Add()
                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("codigo").Value = dt.Rows(x)!cod_cue
                    ' Amounts are stored as "N2" text, so each total below is parsed back with
                    ' f_Val before it is added.
                    .Cells("debito").Value = Format(dt.Rows(x)!deb_det, "N2")
                    .Cells("credito").Value = Format(dt.Rows(x)!cre_det, "N2")
                    .Cells("cuenta").Value = dt.Rows(x)!nom_cue
                    .Cells("codigoniif").Value = dt.Rows(x)!cod_cue_niif
                    .Cells("cuentaniif").Value = dt.Rows(x)!nom_cue_niif
                    .Cells("nit").Value = dt.Rows(x)!nit_ter
                    .Cells("tercero").Value = dt.Rows(x)!nom_ter
                    .Cells("item").Value = dt.Rows(x)!item
                    .Cells("ide_Detalle").Value = dt.Rows(x)!ide_det
                    .Cells("codigo_tercero").Value = dt.Rows(x)!cod_ter
                    .Cells("descripcion_detalle").Value = dt.Rows(x)!descripcion_detalle
                    .Cells("id_encabezado").Value = dt.Rows(x)!id_enc
                    .Cells("cod_tmc1").Value = dt.Rows(x)!cod_tmc
                    .Cells("num_enc1").Value = dt.Rows(x)!num_enc
                    .Cells("cod_costo").Value = dt.Rows(x)!cod_centro_costo
                End With
                'Calculo los Totales en la grilla de Débitos y Créditos
                dgv1.Rows(0).Cells(0).Value = Format(f_Val(dgv1.Rows(0).Cells(0).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                dgv1.Rows(0).Cells(1).Value = Format(f_Val(dgv1.Rows(0).Cells(1).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
                ' The difference is recomputed from the running totals on each line, e.g. debit
                ' 1,000.00 and credit 1,000.00 leave 0.00.
                dgv1.Rows(0).Cells(2).Value = Format(f_Val(dgv1.Rows(0).Cells(0).Value) - f_Val(dgv1.Rows(0).Cells(1).Value), "N2")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Needs Insert permission. It passes the movement type (Tag) and the title to the registration
    ''' dialog and searches again only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoInsert = False Then Exit Sub
        End With
        g_blnEditando = False
        frmMovimientoContabilidadDiarioRegistro.Tag = Me.Tag
        frmMovimientoContabilidadDiarioRegistro.g_strText = Me.Text
        If frmMovimientoContabilidadDiarioRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call BuscarComprobante()
        End If
        Permiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then Me.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Needs only Select permission. It fills the print table through ImprimirComprobante and then
    ''' shows the report on it.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then Exit Sub
        End With
        On Error GoTo ErrHandler
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"
            Call ImprimirComprobante()
            ' A failed fill leaves m_blnImpreso False, so the report is not opened on stale or
            ' partial data.
            If Not m_blnImpreso Then Cursor.Current = Cursors.Arrow : Exit Sub
            With .g_Reporte
                ' The report file is loaded from the Reportes folder under the application
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\con_comprobante_movimiento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                'Pasamos la fórmula de el Reporte
                .DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"
                ' The data source is read after ImprimirComprobante has committed, through
                ' g_strConexion instead of the transaction.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow : .ShowDialog()
        End With
ErrHandler:
        Dim strMensaje As String = ""
        f_blnError(strMensaje)
    End Sub

    ''' <summary>
    ''' Refills the shared table CON_IMPRIMIR_MOVIMIENTO with the selected header's detail rows
    ''' inside g_Tran. Each run replaces whatever the previous print left there.
    ''' </summary>
    Private Sub ImprimirComprobante()
        On Error GoTo ErrHandler
        ' Reset first, so any error before the commit leaves printing blocked.
        m_blnImpreso = False
        g_Tran = cn.BeginTransaction
        'Se borra la tabla auxiliar
        SqlS.f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)
        'Se llena la Tabla CON_IMPRIMIR_MOVIMIENTO
        SqlS.f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & ";", cn, g_Tran)
        'Pasamos el segundo parametro a 0 --> Mayusculas 1--> minusculas
        lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1 & "", 0))
        ' Writes the same amount in words to every row copied above.
        SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & Replace(lblT.Text, "'", "''") & "';", cn, g_Tran)
        g_Tran.Commit()
        m_blnImpreso = True
ErrHandler:
        Dim strMensaje As String = ""
        ' The transaction is undone only when f_blnError returns True.
        If f_blnError(strMensaje) = True Then
            SqlS.DeshacerTransaccion(Transaccion:=g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected header, and its detail lines when it has any, in one transaction after
    ''' permission, open-period and confirmation checks.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEliminar.Click
        'Borra el comprobante seleccionado si no hace parte de una factura
        Dim Permiso As clsPermiso = SqlS.f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento, dgv})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoDelete = False Then Exit Sub
        End With
        Dim dt As DataTable
        On Error GoTo ErrHandler
        If Procedimientos.f_dblPeriodoCerrado(CStr(dgvMovimiento.Item("fec_enc", dgvMovimiento.CurrentRow.Index).Value), "0") = False Then Exit Sub
        ' The No button is the default, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        g_Tran = cn.BeginTransaction
        With Me.dgv
            ' With no detail lines loaded, only the header row is deleted.
            If Me.dgv.RowCount = 0 Then
                'Selecciono si la fila actual de la grilla a eliminar --> id del encabezado
                SqlS.f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE Id_enc =" & dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)
                g_Tran.Commit()
            Else
                ' Looks for lines of the same voucher number and movement type, taken from the
                ' current detail row, with num_orden_egreso above zero. Any such line blocks the
                ' delete.
                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_enc ='" & Replace(Convert.ToString(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value), "'", "''") & "' AND num_orden_egreso > 0 " & " AND cod_tmc ='" & Replace(Convert.ToString(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value), "'", "''") & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbNewLine & "porque hace parte de una FACTURA del modulo de facturacion  " & vbNewLine & "El Comprobante que afecta es:  " & dt.Rows(0).Item("num_orden_egreso") & " --> " & " FACTURA DE VENTA", MsgBoxStyle.Information, g_strApp)
                    ' The transaction was already begun above, so it is undone before leaving.
                    SqlS.DeshacerTransaccion(Transaccion:=g_Tran)
                    Exit Sub
                Else
                    'Elimino primero el Detalle
                    SqlS.f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO WHERE Id_enc =" & dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value & ";", cn, g_Tran)
                    'Selecciono si la fila actual de la grilla a eliminar --> id del encabezado
                    SqlS.f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE Id_enc =" & dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)
                    g_Tran.Commit()
                End If
            End If
        End With

        ' Runs the search again, which also clears the detail grids and selects the last remaining
        ' header.
        Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        Permiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, {dgvMovimiento, dgv})
        With Permiso
            If SqlS.f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With
ErrHandler:
        Dim strMensaje As String = ""
        If f_blnError(strMensaje) = True Then
            SqlS.DeshacerTransaccion(Transaccion:=g_Tran)
        End If
    End Sub
    Private Sub dgvMovimiento_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub
    Private Sub grp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp.Enter

    End Sub
End Class
