' Lists the accounting vouchers of the movement type held in the form's Tag, shows the detail
' lines of the selected voucher, and opens other forms to add, edit, delete, print and print a
' cheque. frm_Shown checks select permission and maximizes the form. Activated and Deactivate add
' and remove the toolbar buttons. A search fills dgvMovimiento, and entering a row fills dgv and
' the totals grid dgv1 from the server. Edit and delete read those grids' cells. Writes run
' through the global connection cn and the transaction g_Tran. Queries switch syntax on
' g_strTipoServidor and filter on g_intAñoActual.
Imports System.Data.SqlClient
Imports SyS.DESKTOP
Imports System.Windows.Forms
Public Class frmMovContabilidadEgreso
    ''' <summary>
    ''' Index of the row last entered in dgvMovimiento, set by dgvMovimiento_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Stays False until frm_Shown finishes. The first activation comes before Shown, so Activated
    ''' skips its permission check until then and leaves that check to frm_Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Set by ImprimirComprobante. tsmImprimir_Click reads it right after the call and skips the
    ''' report when the print table could not be rebuilt.
    ''' </summary>
    Private m_blnErrorImprimir As Boolean

    ''' <summary>
    ''' Removes this form's toolbar buttons when another window takes focus. Activated adds them
    ''' again, so the buttons exist only while the form is active.
    ''' </summary>
    Private Sub frmMovContabilidadEgreso_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmMovContabilidadEgreso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim clsP As clsPermiso
        ts.Visible = True
        VisibleMenu(True)
        ' On later activations, losing select permission closes the form.
        If m_blnMostrado Then
            clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
            If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub tsmImprimirCheque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimirCheque.Click
        ' With no current row there is no voucher id to pass, so nothing opens.
        If dgvMovimiento.CurrentRow Is Nothing Then Exit Sub
        With frmChequeImprimir
            ' The cheque form gets the hidden id_enc of the selected voucher through its field.
            ' The field must be set before ShowDialog.
            .m_strIdeEncabezado = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value()
            .ShowDialog()
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'sin esto no funcionan las imagenes.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0

        'oculta columnas
        With dgvMovimiento
            ' With AutoGenerateColumns off, the designer columns keep the names read through
            ' Cells("..."). Columns hidden here, such as id_enc, ret_enc, iva_enc and vlr_doc, are
            ' still read by LlenarGrillasDetalles and by the edit, print and delete handlers.
            .AutoGenerateColumns = False
            .Columns("id_enc").Visible = False
            .Columns("ret_enc").Visible = False
            .Columns("iva_enc").Visible = False
            .Columns("vlr_doc").Visible = False
        End With
        ' The hidden detail columns item, ide_detalle and codigo_tercero are still copied to the
        ' edit form by tsmModificar_Click.
        With dgv
            .AutoGenerateColumns = False
            .Columns("item").Visible = False
            .Columns("ide_detalle").Visible = False
            .Columns("codigo_tercero").Visible = False
        End With

        ' Builds the title from strCadena with only the first letter in upper case, so "EGRESOS"
        ' becomes "Egresos". strCadena is emptied again in FormClosed.
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))

    End Sub

    ''' <summary>
    ''' Rebound for each new button in VisibleMenu. frm_Resize and tsmBuscar_Click read its Checked
    ''' state to decide whether the search panel grp shows.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Creates the toolbar buttons, or disposes them by name. The names used in the two branches
    ''' must match, letter case included. On Error Resume Next skips any button that is missing.
    ''' When this finishes, tsb refers to the Buscar button.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                'BOTON NUEVO
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbNuevo"
                Me.tsb.Text = "Nuevo"
                Me.tsb.Image() = frmImg.img.Images("nuevo")
                AddHandler Me.tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(Me.tsb)

                Me.tsmNuevo.Image() = frmImg.img.Images("nuevo")

                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep1"
                .Items.Add(Me.tsbSep)

                'BOTON MODIFICAR
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbModificar"
                Me.tsb.Text = "Modificar"
                Me.tsb.Image() = frmImg.img.Images("modificar")
                AddHandler Me.tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(Me.tsb)

                Me.tsmModificar.Image() = frmImg.img.Images("modificar")


                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbEliminar"
                Me.tsb.Text = "Eliminar"
                Me.tsb.Image() = frmImg.img.Images("eliminar")
                AddHandler Me.tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(Me.tsb)

                Me.tsmEliminar.Image() = frmImg.img.Images("eliminar")

                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep2"
                .Items.Add(Me.tsbSep)

                'BOTON BUSCAR
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbBuscar"
                Me.tsb.Text = "Buscar"
                Me.tsb.Image() = frmImg.img.Images("buscar")
                ' The Buscar button starts checked only if the search panel is already visible, so
                ' the toggle survives a deactivate and activate cycle.
                Me.tsb.Checked = grp.Visible
                AddHandler Me.tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(Me.tsb)

                Me.tsmBuscar.Image() = frmImg.img.Images("buscar")

                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep3"
                .Items.Add(Me.tsbSep)

                'BOTON IMPRIMIR
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbImprimir"
                Me.tsb.Text = "Imprimir"
                Me.tsb.Image() = frmImg.img.Images("imprimir")
                AddHandler Me.tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(Me.tsb)
                Me.tsmImprimir.Image() = frmImg.img.Images("imprimir")

                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep4"
                .Items.Add(Me.tsbSep)


                'boton Imprimir Cheque
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbImprimirCheque"
                Me.tsb.Text = "Imprimir Cheque"
                Me.tsb.Image = My.Resources.imprimir24
                AddHandler Me.tsb.Click, AddressOf Me.tsmImprimirCheque_Click
                .Items.Add(Me.tsb)
                Me.tsmImprimirCheque.Image = My.Resources.imprimir24

                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep5"
                .Items.Add(Me.tsbSep)

                'BOTON CERRAR
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbCerrar"
                Me.tsb.Text = "Cerrar"
                Me.tsb.Image() = frmImg.img.Images("cerrar")
                AddHandler Me.tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(Me.tsb)
                Me.tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbImprimirCheque").Dispose()
            End If
            ' Runs in both branches, so the Salir menu image is set whether the buttons are added
            ' or removed.
            Me.tsmSalir.Image() = frmImg.img.Images("salir")

        End With
    End Sub
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Also covers resize events raised before the first Activated, when tsb is still Nothing.
        On Error Resume Next

        With Me.grp
            .Top = 0
            ' Centers the panel. A client width of 1000 and a panel width of 400 give Left = 300.
            .Left = CInt(Me.ClientRectangle.Width / 2 - .Width / 2)
            ' The panel is hidden first and shown again only when the Buscar button is checked.
            ' After any resize, tsb.Checked decides visibility, not the earlier grp.Visible.
            .Visible = False
        End With

        If Not tsb.Checked Then
            With tlp
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With tlp
                ' With the panel showing, the table layout starts 4 pixels below it, and its
                ' height shrinks by the panel height plus 4.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Builds the voucher list query for the configured server, because SQL Server and Firebird use
    ''' different view names and year syntax. Searching by number filters on COD_TMC = Me.Tag and
    ''' the current year. Searching by date filters on the type and date range. If neither option is
    ''' checked, no WHERE clause is added.
    ''' </summary>
    Private Sub BuscarComprobante()
        Dim strSql As String = ""
        If g_strTipoServidor = "SQL SERVER" Then
            strSql = "SELECT * FROM view_con_encabezado_tipo_movimiento "
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSql = "SELECT * FROM view_con_enc_tipo_movimiento "
        End If
        If rbtBuscar_0.Checked Then
            If g_strTipoServidor = "SQL SERVER" Then
                ' The trailing % makes the number a prefix match, so typing 12 also lists 120 and
                ' 1234. Single quotes in the typed text are doubled so the literal stays closed.
                strSql &= "WHERE COD_TMC='" & Me.Tag & "' AND " & _
                "YEAR(FEC_ENC)=" & g_intAñoActual & _
                " AND NUM_ENC LIKE '" & txtNoComprobante.Text.Replace("'", "''") & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSql &= "WHERE COD_TMC='" & Me.Tag & "' AND " & _
                "extract (YEAR from FEC_ENC)=" & g_intAñoActual & _
                " AND NUM_ENC LIKE '" & txtNoComprobante.Text.Replace("'", "''") & "%'"
            End If
        ElseIf rbtBuscar_1.Checked Then
            ' Both masked dates must parse before any query runs. The first invalid one gets focus
            ' and the grid keeps its previous rows. Unlike the number search, the date search does
            ' not limit results to g_intAñoActual.
            If Not IsDate(mskFecha0.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", vbInformation, g_strApp)
                mskFecha0.Focus()
                Exit Sub
            End If
            If Not IsDate(mskFecha1.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", vbInformation, g_strApp)
                mskFecha1.Focus()
                Exit Sub
            End If
            ' Both dates are sent as yyyyMMdd text, which the server reads the same under any
            ' date setting.
            strSql &= " WHERE COD_TMC='" & Me.Tag & "' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & _
                                           "' AND '" & _
                                           Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"
        End If

        With dgvMovimiento
            ' Rows come back ordered by Num_Enc through cn and g_Tran, while the other reads in
            ' this form use g_strConexion.
            .DataSource = SqlS.f_dsDataSet(strSql & " ORDER BY Num_Enc", "t", cn, g_Tran)
            .DataMember = "t"
            .Refresh()
        End With
        ' Moving to the last row, which has the highest Num_Enc, raises RowEnter, and that
        ' refreshes dgv and dgv1 for this voucher. An empty result leaves the detail grids as
        ' btnBuscar_Click cleared them.
        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo HE
        Dim clsP As clsPermiso

        ' The detail grids are emptied first, so no lines from the previous voucher remain if the
        ' search finds nothing.
        dgv.RowCount = 0
        dgv1.RowCount = 0
        BuscarComprobante()
        ' Select permission is checked again after the search, and the form closes without it.
        clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If

' Reached on success as well as on error, because no Exit Sub comes before the label.
' pg.f_blnError runs in both cases.
HE:
        pg.f_blnError()
    End Sub

    Private Sub ActivarObjetos()
        ' Only the inputs of the checked search mode are enabled: the number box for rbtBuscar_0,
        ' the two date boxes for rbtBuscar_1.
        pg.ActDes(txtNoComprobante, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFecha0, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFecha1, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' A change of rbtBuscar_1 reaches ActivarObjetos through this handler and also through
    ''' rbtBuscar_1_CheckedChanged. ActivarObjetos only sets state from the radio buttons, so
    ''' running it twice gives the same result.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim clsP As clsPermiso
        clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If
        ' m_blnMostrado is set last, so Activated starts its own permission checks only from now
        ' on.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim dtt As DataTable = Nothing
        Dim dtt1 As DataTable = Nothing
        Dim clsP As clsPermiso
        Dim dtb As DataTable
        On Error GoTo HE
        ' Editing is refused without update permission. It is also refused when any 'CCA' detail
        ' row exists for g_intAñoActual, which is the case the closing-voucher message reports.
        clsP = SqlS.f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoUpdate Then Exit Sub
        dtb = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='CCA' " & _
            " AND " & If(g_strTipoServidor = "FIREBIRDSQL", "extract (YEAR from FEC_ENC)", "YEAR(FEC_ENC)") & "=" & g_intAñoActual, g_strConexion)

        If dtb.Rows.Count > 0 Then
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", vbInformation, g_strApp)
            Exit Sub
        End If

        ' These globals are set before the entry form opens. tsmNuevo_Click sets g_blnEditando to
        ' False instead.
        g_blnEditando = True
        g_blnGuardarEncabezado = True
        'mostrar registro
        If g_strTipoServidor = "SQL SERVER" Then
            ' Reloads the header of the selected id_enc from the view for this server. Its Fec_Enc
            ' fills the day, month and year fields, and its Vlr_Doc fills the value field.
            dtt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_tipo_movimiento WHERE id_enc ='" & dgvMovimiento("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            dtt = SqlS.f_dtDataTable("SELECT * FROM view_con_enc_tipo_movimiento WHERE id_enc ='" & dgvMovimiento("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
        End If
        ' The budget code is read from the first detail row. A voucher with no detail rows raises
        ' an error there, and control jumps to HE.
        dtt1 = SqlS.f_dtDataTable("SELECT * FROM con_detalle_movimiento WHERE id_enc ='" & dgvMovimiento("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
        With frmMovimientoContabilidadEgresoRegistro
            .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value()
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
            .txtDia.Text = DateAndTime.Day(dtt.Rows(0)("Fec_Enc"))
            ' The month is set by text as the upper-case name from MonthName, in the current
            ' culture's language.
            .cboMes.Text = UCase(MonthName(Month(dtt.Rows(0)("Fec_Enc"))))
            .txtAño.Text = Year(dtt.Rows(0)("Fec_Enc"))
            .txtDes.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value()
            .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value()
            .txtNroDoc.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_doc").Value()
            .txtVlrDoc.Text = Format(dtt.Rows(0)("Vlr_Doc"), "N2")
            .txtCodigoPresupuesto.Text = dtt1.Rows(0)("cod_pre")

            'carga detalles
            Dim filaImpuesto As DataGridViewRow

            ' Copies each line of dgv, as filled by LlenarGrillasDetalles, into the entry form's
            ' grid and adds up its totals. Rows of debit 100/credit 0 and debit 0/credit 100 give
            ' lblDeb 100.00, lblCre 100.00 and lblDif 0.00.
            For i As Integer = 0 To dgv.RowCount - 1
                .dgv.Rows.Add()
                filaImpuesto = .dgv.Rows(i)
                filaImpuesto.Cells("Codigo").Value = dgv.Rows(i).Cells("codigo").Value
                filaImpuesto.Cells("debito").Value = dgv.Rows(i).Cells("debito").Value
                filaImpuesto.Cells("credito").Value = dgv.Rows(i).Cells("credito").Value
                filaImpuesto.Cells("cuenta").Value = dgv.Rows(i).Cells("cuenta").Value
                filaImpuesto.Cells("codigoniif").Value = dgv.Rows(i).Cells("codigoniif").Value
                filaImpuesto.Cells("cuentaniif").Value = dgv.Rows(i).Cells("cuentaniif").Value
                filaImpuesto.Cells("nit").Value = dgv.Rows(i).Cells("nit").Value
                filaImpuesto.Cells("tercero").Value = dgv.Rows(i).Cells("tercero").Value
                filaImpuesto.Cells("cod_costo").Value = dgv.Rows(i).Cells("cod_costo").Value
                filaImpuesto.Cells("cod_tipo").Value = dgv.Rows(i).Cells("cod_tipo").Value
                filaImpuesto.Cells("cod_concepto").Value = dgv.Rows(i).Cells("cod_concepto").Value
                filaImpuesto.Cells("base").Value = dgv.Rows(i).Cells("base").Value
                filaImpuesto.Cells("item").Value = dgv.Rows(i).Cells("item").Value
                ' Str returns the number as text with a leading space when the value is not
                ' negative.
                filaImpuesto.Cells("ide_detalle").Value = Str(dgv.Rows(i).Cells("ide_detalle").Value)
                filaImpuesto.Cells("codigo_tercero").Value = dgv.Rows(i).Cells("codigo_tercero").Value
                filaImpuesto = Nothing
                ' Each total adds to the label's current text, so the entry form's labels must
                ' start empty or at zero for the sums to match this voucher.
                .lblDeb.Text = Format(pg.f_Val(.lblDeb.Text) + dgv.Rows(i).Cells("debito").Value, "N2")
                .lblCre.Text = Format(pg.f_Val(.lblCre.Text) + pg.f_Val(dgv.Rows(i).Cells("credito").Value), "N2")
                .lblDif.Text = Format(pg.f_Val(.lblDif.Text) + pg.f_Val(dgv.Rows(i).Cells("debito").Value) - pg.f_Val(dgv.Rows(i).Cells("credito").Value), "N2")
            Next
            .txtNro.Enabled = False
            ' dIdEncabezado gets the header id before ShowDialog, so it is in place while the edit
            ' dialog is open.
            dIdEncabezado = dtt.Rows(0)("Id_Enc")
            .g_strText = Me.Text
            .Tag = Me.Tag
            .btnQuitar.Enabled = False
            ' Only an OK result reloads the list. A cancelled edit leaves the grid as it was.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If
        End With
        ' If select permission is gone after the edit, the form is disposed.
        clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Dispose()
        End If

' As in btnBuscar_Click, a successful run also falls into HE.
HE:
        pg.f_blnError()
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Toggles the panel and the Buscar button's check together. frm_Resize then shows or hides
        ' grp from tsb.Checked and resizes tlp.
        grp.Visible = Not (grp.Visible)
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible
        Call frm_Resize(Me, New EventArgs)
        txtNoComprobante.Focus()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. VisibleMenu attaches it to the Cerrar button with AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        ts.Visible = False
    End Sub
    Private Sub frmMovContabilidadEgreso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
        On Error Resume Next
        ' Empties strCadena, the source of the title in frm_Load.
        strCadena = ""
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdiContabilidad, the whole container, not only this form.
        mdiContabilidad.Close()
    End Sub
    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    Private Sub dgvMovimiento_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        m_intRow = e.RowIndex
        dgv.RowCount = 0
        dgv1.RowCount = 0
        ' Rows with nothing in the first cell, such as the new-row placeholder, leave both detail
        ' grids empty.
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            LlenarGrillasDetalles(e.RowIndex)
        End If

    End Sub

    ''' <summary>
    ''' Fills dgv with the voucher's lines ordered by account. Fills dgv1 with one totals row: cell
    ''' 0 is the debit sum, 1 the credit sum, 2 the difference, 3 ret_enc and 4 iva_enc. It clears
    ''' dgv but adds a row to dgv1 without clearing it, so the caller must empty dgv1 first, as
    ''' dgvMovimiento_RowEnter does.
    ''' </summary>
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        ' id_enc is placed in the query without quotes, so it is compared as a number.
        Dim dtt As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE ID_ENC=" & _
                        dgvMovimiento("id_enc", intIndice).Value & " ORDER BY COD_CUE;", g_strConexion)


        dgv.RowCount = 0
        With dgv1
            dgv1.Rows.Add()
            ' All five cells start at 0.00, so the sums below have a base and a voucher without
            ' lines shows zeros.
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
            .Rows(0).Cells(3).Value = "0.00"
            .Rows(0).Cells(4).Value = "0.00"

            .Rows(0).Cells(3).Value = Format(dgvMovimiento("ret_enc", intIndice).Value, "N2")
            .Rows(0).Cells(4).Value = Format(dgvMovimiento("iva_enc", intIndice).Value, "N2")
        End With

        ' Writes vlr_doc in words in upper case, passing monedapais and monedapais1 as the
        ' currency text.
        lblT.Text = UCase(pg.f_strNumeroPalabra(Str(dgvMovimiento("vlr_doc", intIndice).Value), " " & monedapais, monedapais1 & "", 0))
        If dtt.Rows.Count > 0 Then
            For i As Integer = 0 To dtt.Rows.Count - 1

                dgv.Rows.Add()
                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("codigo").Value = dtt.Rows(i).Item("cod_cue")
                    .Cells("debito").Value = Format(dtt.Rows(i).Item("deb_det"), "N2")
                    .Cells("credito").Value = Format(dtt.Rows(i).Item("cre_det"), "N2")
                    .Cells("cuenta").Value = dtt.Rows(i).Item("nom_cue")
                    .Cells("codigoniif").Value = dtt.Rows(i).Item("cod_cue_niif")
                    .Cells("cuentaniif").Value = dtt.Rows(i).Item("nom_cue_niif")
                    .Cells("nit").Value = dtt.Rows(i).Item("nit_ter")
                    .Cells("tercero").Value = dtt.Rows(i).Item("nom_ter")
                    .Cells("cod_costo").Value = dtt.Rows(i).Item("cod_centro_costo")
                    .Cells("cod_tipo").Value = dtt.Rows(i).Item("cod_tipo")
                    .Cells("cod_concepto").Value = dtt.Rows(i).Item("cod_concepto")
                    .Cells("base").Value = dtt.Rows(i).Item("bas_gra")
                    .Cells("item").Value = dtt.Rows(i).Item("item")
                    .Cells("ide_Detalle").Value = dtt.Rows(i).Item("ide_det")
                    .Cells("codigo_tercero").Value = dtt.Rows(i).Item("cod_ter")
                    ' tsmEliminar_Click reads these three cells to find the detail, creditor and
                    ' header rows to change.
                    .Cells("id_encabezado").Value = dtt.Rows(i).Item("id_enc")
                    .Cells("num_enc1").Value = dtt.Rows(i).Item("num_enc")
                    .Cells("cod_tmc1").Value = dtt.Rows(i).Item("cod_tmc")
                End With

                'iniciar la grilla del detalle de retefuente e iva
                'suma el valor debito
                dgv1.Rows(0).Cells(0).Value = _
                            Format(pg.f_Val(dgv1.Rows(0).Cells(0).Value) + pg.f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                'suma el valor credito
                dgv1.Rows(0).Cells(1).Value = _
                            Format(pg.f_Val(dgv1.Rows(0).Cells(1).Value) + pg.f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
                ' The difference is recomputed from the running sums on each pass, so after the
                ' last row it is total debit minus total credit. Sums of 500.00 and 300.00 give
                ' 200.00.
                dgv1.Rows(0).Cells(2).Value = _
                            Format(pg.f_Val(dgv1.Rows(0).Cells(0).Value) - pg.f_Val(dgv1.Rows(0).Cells(1).Value), "N2")

            Next
        End If

    End Sub
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim dtt As DataTable
        Dim clsP As clsPermiso
        ' Needs insert permission. A 'CCA' row for g_intAñoActual blocks a new voucher with the
        ' same message as editing.
        clsP = SqlS.f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoInsert Then Exit Sub
        dtt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='CCA' " & _
            " AND " & If(g_strTipoServidor = "FIREBIRDSQL", "extract (YEAR from FEC_ENC)", "YEAR(FEC_ENC)") & "=" & g_intAñoActual, g_strConexion)

        ' g_blnEditando is False for a new voucher, the opposite of tsmModificar_Click. Tag and
        ' g_strText pass on the movement code and the title before the dialog opens.
        g_blnEditando = False
        If dtt.Rows.Count = 0 Then
            frmMovimientoContabilidadEgresoRegistro.Tag = Me.Tag
            frmMovimientoContabilidadEgresoRegistro.g_strText = Me.Text
            If frmMovimientoContabilidadEgresoRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If
        Else
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", vbInformation, g_strApp)
        End If
        clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim clsP As clsPermiso
        clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Exit Sub
        End If

        On Error GoTo HE
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"

            ' This must run before SetDataSource below. The report reads the rows of
            ' con_imprimir_movimiento for the selected voucher, so it prints what this step left in
            ' the table.
            ImprimirComprobante()
            ' On a failed rebuild the cursor is set back and no report is shown.
            If m_blnErrorImprimir Then Cursor.Current = Cursors.Arrow : Exit Sub

            With .g_Reporte
                ' The report file is read from the Reportes folder beside the executable.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Egreso.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                'datos impresion
                .DataDefinition.FormulaFields("Nombre_Gerente").Text = "'" & Replace(UCase(g_strNombreGerente), "'", "''") & "'"
                .DataDefinition.FormulaFields("Cargo_Gerente").Text = "'" & Replace(UCase(g_strCargoGerente), "'", "''") & "'"
                .DataDefinition.FormulaFields("Nombre_Tesorero").Text = "'" & Replace(UCase(g_strNombreTesorero), "'", "''") & "'"
                .DataDefinition.FormulaFields("Cargo_Tesorero").Text = "'" & Replace(UCase(g_strCargoTesorero), "'", "''") & "'"
                .DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"

                ' The report's data is the table that ImprimirComprobante has just rebuilt for
                ' this id_enc.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value, g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
' Reached on success too, so pg.f_blnError runs after every print.
HE:
        pg.f_blnError()
    End Sub
    ''' <summary>
    ''' Rebuilds the shared print table for one voucher inside a single transaction: it removes the
    ''' selected voucher's rows from CON_IMPRIMIR_MOVIMIENTO, copies them again from
    ''' VIEW_CON_ENCABEZADO_DETALLE, then stamps the amount in words. The rollback runs only when
    ''' pg.f_blnError reports True; on success the code also falls through into HE.
    ''' </summary>
    Private Sub ImprimirComprobante()
        ' Reset on each call, so an earlier failure does not block a later print.
        m_blnErrorImprimir = False
        With dgvMovimiento
            On Error GoTo HE
            ' The transaction is kept in the global g_Tran on cn and handed to SqlS.f_intSQL with
            ' each statement.
            g_Tran = cn.BeginTransaction

            ' Deleting first keeps a reprint from doubling the voucher's rows in the print table.
            SqlS.f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO WHERE ID_ENC=" & .Item("id_enc", .CurrentRow.Index).Value & ";", cn, g_Tran)
            SqlS.f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO " & _
                "(ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, " & _
                "RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, " & _
                "NOM_TER, COD_TMC, NOM_TMC) " & _
            "SELECT " & _
                "ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, " & _
                "RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, " & _
                "NOM_TER, COD_TMC, NOM_TMC " & _
                "FROM VIEW_CON_ENCABEZADO_DETALLE " & _
                "WHERE ID_ENC=" & .Item("id_enc", .CurrentRow.Index).Value & ";", cn, g_Tran)

            ' lblT shows the same words that the next statement writes to TOT_LET.
            lblT.Text = UCase(pg.f_strNumeroPalabra(Str(.Item("vlr_doc", .CurrentRow.Index).Value), " " & monedapais, monedapais1 & "", 0))

            ' Every row copied above gets the same amount in words.
            SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & lblT.Text & "' WHERE ID_ENC=" & .Item("id_enc", .CurrentRow.Index).Value & ";", cn, g_Tran)

            ' After the commit, control falls into HE.
            g_Tran.Commit()
        End With
HE:
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
            m_blnErrorImprimir = True
        End If
    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click

        Dim dtt As DataTable
        Dim dt1 As DataTable
        Dim clsP As clsPermiso

        ' This first check passes dgv as well. A second check without it follows after the period
        ' and closing checks, and both must grant delete.
        clsP = SqlS.f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoDelete Then Exit Sub

        On Error GoTo HE

        ' Stops without a message unless Procedimientos.f_dblPeriodoCerrado returns True for the
        ' voucher's date with 0 as the second argument.
        If Not Procedimientos.f_dblPeriodoCerrado(dgvMovimiento("fec_enc", dgvMovimiento.CurrentRow.Index).Value, 0) Then Exit Sub
        dtt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='CCA' " & _
            " AND " & If(g_strTipoServidor = "FIREBIRDSQL", "extract (YEAR from FEC_ENC)", "YEAR(FEC_ENC)") & "=" & g_intAñoActual, g_strConexion)
        If dtt.Rows.Count > 0 Then
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", vbInformation, g_strApp)
            Exit Sub
        End If

        clsP = SqlS.f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoDelete Then Exit Sub

        ' The default button is No, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado?", vbYesNo + vbQuestion + vbDefaultButton2, g_strApp) = vbNo Then Exit Sub
        If dgvMovimiento.RowCount = 0 Then Exit Sub


        ' At least one detail line is needed, because the voucher id and the creditor links are
        ' read from dgv's current row.
        If dgv.RowCount = 0 Then Exit Sub
        g_Tran = cn.BeginTransaction
        With dgv
            ' Detail lines are deleted first, then linked creditor rows are reset, then the
            ' header. All three steps run in g_Tran, so an error in any of them reaches HE and the
            ' rollback.
            SqlS.f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO WHERE Id_enc =" & _
                         dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value & ";", cn, g_Tran)

            ' This lookup runs on g_strConexion outside the transaction. It only decides whether
            ' the UPDATE below runs.
            dt1 = SqlS.f_dtDataTable("SELECT * FROM con_acreedor_detalle WHERE num_movimiento =" & _
                                      dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & _
                                      "tip_movimiento ='" & _
                                      dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value & "'", g_strConexion)
            ' A nonzero row count converts to True.
            If dt1.Rows.Count Then

                ' Matching creditor rows are kept but unlinked: the payment becomes 0, and the
                ' movement type, number and description are blanked.
                SqlS.f_intSQL("UPDATE con_acreedor_detalle SET vlr_abono = '0', " & _
                          "tip_movimiento = '', " & _
                          "num_movimiento ='', " & _
                          "des_detalle ='' " & _
                          "WHERE num_movimiento =" & _
                          dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & _
                          "tip_movimiento ='" & _
                          dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value & "'", cn, g_Tran)

            End If
            If dgv.RowCount = 0 Then Exit Sub
            With dgvMovimiento
                ' The header id comes from dgvMovimiento's current row, which is the voucher whose
                ' lines fill dgv.
                SqlS.f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE Id_enc =" & _
                             dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)
            End With
        End With
        g_Tran.Commit()
        ' Reloads the voucher list and the detail grids after the commit.
        Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        clsP = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then Exit Sub
HE:
        ' Reached on success too. The rollback runs only when pg.f_blnError returns True.
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub dgvMovimiento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
