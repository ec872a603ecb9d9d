' Lists accounting vouchers of one movement type and lets the user create, modify, delete and
' print them through buttons it adds to the application's shared toolstrip. A search by number
' prefix (current year) or by date range fills dgvMovimiento through BuscarComprobante. Entering a
' row raises RowEnter, and LlenarGrillasDetalles then loads that voucher's detail lines into dgv
' and their totals into dgv1. Modify copies those loaded lines into
' frmMovimientoContabilidadRegistro. Print first fills CON_IMPRIMIR_MOVIMIENTO inside a
' transaction and then feeds that table to a Crystal report. When the global oculto is "1", every
' query and write switches to the views and tables whose names end in "1". Permissions are re-read
' through SqlS.f_Permiso around each action.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Imports SySObjects

Public Class frmMovContabilidad
#Region "Variables"
    ''' <summary>
    ''' Index of the movement row last entered, written by dgvMovimiento_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated refreshes permissions only after
    ''' frm_Shown has made the first check.
    ''' </summary>
    Private m_blnMostrado As Boolean        'Indica si ya se mostro el formulario
    Private m_strSQL As String              'Contiene SQL con el que se carga clases
    ''' <summary>
    ''' Reset to False when ImprimirComprobante starts and set True only after its commit, so
    ''' tsmImprimir_Click can stop before building the report if the print table was not filled.
    ''' </summary>
    Private m_blnComprobanteListo As Boolean 'Indica si ImprimirComprobante confirmo los datos

#End Region
    'Variable para crear tsb que se presentara en Toolstrip comun de la aplicacion
    Private WithEvents tsb As ToolStripButton
    'Aparece en caso de que no existeixa ninguna separacion
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Takes this form's buttons off the shared toolstrip whenever the form loses focus;
    ''' frm_Activated rebuilds them, so the toolstrip only ever shows the active form's buttons.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the six buttons and four separators are created again each time
    ''' the form regains focus.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' The first activation is skipped because frm_Shown performs that first permission check
        ' itself.
        If m_blnMostrado Then
            'actualiza permisos del formulario
            Dim oPermiso As clsPermiso
            oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
            ' f_ActBarraGeneral applies the permission object to the toolbar and menu, and the
            ' form closes when the result denies selection.
            If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
#Region "Form"

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The image lookup may fail if the key or image list is absent; errors are ignored for
        ' this line only so the rest of Load still runs.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0

        With dgvMovimiento
            ' With AutoGenerateColumns off, only designer columns appear. The hidden ones still
            ' carry values: id_enc is read by modify, print, delete and the detail query, and
            ' vlr_doc feeds the amount written in words.
            .AutoGenerateColumns = False
            .Columns("id_enc").Visible = False
            .Columns("ret_enc").Visible = False
            .Columns("iva_enc").Visible = False
            .Columns("vlr_doc").Visible = False
        End With

        With dgv
            ' item, ide_detalle and codigo_tercero stay hidden but are copied into the
            ' registration form when a voucher is modified.
            .AutoGenerateColumns = False
            .Columns("item").Visible = False
            .Columns("ide_detalle").Visible = False
            .Columns("codigo_tercero").Visible = False
        End With

        ' In oculto mode both search options are drawn in red, which marks the mode on screen.
        If oculto = "1" Then
            rbtBuscar_1.ForeColor = Color.Red
            rbtBuscar_0.ForeColor = Color.Red
        End If

        ' Builds the title from strCadena with only the first letter uppercase, e.g. "MOVIMIENTO
        ' CONTABLE" becomes "Movimiento contable".
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))

    End Sub


#End Region
#Region "Procedimientos"

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Nothing and DBNull both become an empty string.
    ''' </summary>
    Private Function f_strTexto(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Checks that a value is a plain number before it is concatenated unquoted into SQL.
    ''' Surrounding spaces and a leading sign are accepted, and "." is the decimal point under the
    ''' invariant culture. " 42 " returns "42" and "-3.5" returns "-3.5". "12,5", an empty value and
    ''' Nothing throw InvalidCastException. The trimmed text is returned, not the parsed decimal.
    ''' Callers with On Error GoTo route that exception to their handler.
    ''' </summary>
    Private Function f_strNumero(ByVal valor As Object) As String
        Dim strValor As String = Trim(Convert.ToString(valor))
        Dim decValor As Decimal
        If Not Decimal.TryParse(strValor, System.Globalization.NumberStyles.Integer Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, decValor) Then
            Throw New InvalidCastException("Valor numerico no valido: " & strValor)
        End If
        Return strValor
    End Function

    ''' <summary>
    ''' Called with True, it adds six buttons (Nuevo, Modificar, Eliminar, Buscar, Imprimir, Cerrar)
    ''' and separators tsbSep1 to tsbSep4 to ts. Called with False, it removes them by name, so the
    ''' names used in both branches must match.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next 'Puede generar error en caso de que no exista tsToolStrip en la aplicacion
        With ts
            If Visible Then
                'Creacion variables Toolstrip para este formulario
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                ' Each toolbar button is wired to the same handler as its menu item, so both paths
                ' share the permission checks in that handler.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                'Creacion del menu Nuevo
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                'Creacion Separador tsb y tsm
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Creadion de la variable para Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                'Creacion del menu Modificar
                tsmModificar.Image = frmImg.img.Images("modificar")


                'Creadion de la variable para Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                'Creacion del menu Eliminar
                tsmEliminar.Image = frmImg.img.Images("eliminar")


                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                'Creadion de la variable para Buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' The Buscar button's checked state is copied from the search panel, so the panel
                ' state survives a deactivate and reactivate cycle.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                'Creacion del menu Buscar
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                'Creadion de la variable para Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                'Creacion del menu Imprimir
                tsmImprimir.Image = frmImg.img.Images("imprimir")


                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)


                'Creadion de la variable para Cerrar
                tsb = New ToolStripButton
                ' After this block tsb is pointed back at tsbBuscar, whose Checked state
                ' frm_Resize reads.
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")           'Esta en frmImg
                AddHandler tsb.Click, AddressOf tsmCerrar_Click 'Esta en este form
                .Items.Add(tsb)
                tsb = .Items("tsbBuscar")
            Else
                'Opciones para eliminar del toolstirp local
                'Las mismas opciones que para el momento de creacion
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
            End If
            'Imagen Salir
            tsmSalir.Image = frmImg.img.Images("salir")


        End With
    End Sub

    ''' <summary>
    ''' Centers grp at the top of the client area; e.g. width 1000 with a 400-wide grp gives Left
    ''' 300. grp is hidden first and shown again only when the Buscar button is checked. tlp then
    ''' fills the whole client area, or starts grp.Height + 4 pixels down with its height reduced by
    ''' the same amount. Errors are ignored, including any raised while tsb is still unset.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        'Posicion del Grupo
        With grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - .Width / 2
            .Visible = False
        End With
        'Posicion y dimension del datagridview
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

    Private Sub BuscarComprobante()
        Dim strSQL As String
        strSQL = ""

        '****Si es oculto se usa VIEW_CON_ENCABEZADO_TIPO_MOVIMIENTO1        *****
        '****Si no es oculto se usa VIEW_CON_ENCABEZADO_TIPO_MOVIMIENTO      *****
        If oculto = "1" Then
            strSQL = "SELECT * FROM view_con_encabezado_tipo_movimiento1 "
        Else
            strSQL = "SELECT * FROM view_con_encabezado_tipo_movimiento "
        End If

        ' The number search is limited to the current year, g_intAñoActual, and matches by prefix:
        ' "12" finds 12, 120 and 1234. The type code is 'IDT' in oculto mode and otherwise the
        ' form's Tag.
        If rbtBuscar_0.Checked Then
            If oculto = "1" Then
                strSQL = strSQL & "WHERE COD_TMC='IDT' AND YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(txtNoComprobante.Text, "'", "''") & "%'"
            Else
                strSQL = strSQL & "WHERE COD_TMC='" & Me.Tag & "' AND " & "YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(txtNoComprobante.Text, "'", "''") & "%'"
            End If
           

        ElseIf rbtBuscar_1.Checked Then
            ' Both dates are checked before any query runs. An invalid one focuses its field and
            ' returns, leaving the grid as it was. If neither option is checked, no WHERE is added
            ' and the whole view is listed.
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
            ' The dates are sent as yyyyMMdd text, which SQL Server reads the same way under any
            ' language setting. CDate parses the masked dd/mm/aaaa text with the current culture.
            ' This branch filters by the number search's type and by date, with no year condition.
            strSQL = strSQL & " WHERE COD_TMC='" & If(oculto = "1", "IDT", Me.Tag) & "' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"

        End If

        With dgvMovimiento
            ' The result table is named "t" and must match the DataMember set next. Rows come in
            ' Num_Enc order.
            .DataSource = SqlS.f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)

            .DataMember = "t"
            .Refresh()
        End With
        ' Selects the last row in Num_Enc order. Moving the current cell raises RowEnter, which
        ' loads that voucher's detail lines.
        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub

    ''' <summary>
    ''' Friend because borrar also calls it to refresh the list after a delete.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        On Error GoTo EventError

        ' Both detail grids are cleared first, so a search that returns no rows leaves no stale
        ' detail on screen.
        dgv.RowCount = 0
        dgv1.RowCount = 0

        BuscarComprobante()

        'Actualiza permisos de barra y verifica permisos del registro activo
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If

' Execution reaches this label on success too, so the check below runs whether or not an error was
' raised.
EventError:
        Dim strError As String = ""

        If pg.f_blnError(strError) Then
        End If
    End Sub

    Private Sub ActivarObjetos()
        ' Each input is passed the Checked state of its own option, so only the inputs of the
        ' chosen search mode follow that state.
        pg.ActDes(txtNoComprobante, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFecha0, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFecha1, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' Changes to rbtBuscar_1 also reach rbtBuscar_1_CheckedChanged, so ActivarObjetos runs twice for
    ''' them.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub
#End Region

    ''' <summary>
    ''' First permission check for the form. m_blnMostrado is set afterwards, so later activations
    ''' repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        'Actualiza permisos de barra y verifica permisos del registro activo
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' The order matters: update permission, then the period check on the current row's date, then
    ''' a block while a 'CCA' voucher exists for the current year. Only after all three does it set
    ''' the global edit flags and open the registration dialog preloaded with this voucher.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As EventArgs) _
Handles tsmModificar.Click
        Dim dt As DataTable = Nothing
        On Error GoTo EventError

        'Actualiza permisos de barra y verifica permisos del registro activo
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoUpdate Then
            Exit Sub
        End If

        ' Needs a current row; without one, CurrentRow.Index raises and control goes to
        ' EventError.
        If Not Procedimientos.f_dblPeriodoCerrado(dgvMovimiento.Item("fec_enc", dgvMovimiento.CurrentRow.Index).Value, 0) Then
            Exit Sub
        End If

        ' Any 'CCA' voucher in the current year blocks modification. tsmNuevo_Click applies the
        ' same rule to new vouchers.
        Dim bytRet As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='CCA'  AND YEAR(FEC_ENC)=" & g_intAñoActual, g_strConexion)

        If bytRet.Rows.Count > 0 Then
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If



        ' Globals tell the registration form that it is editing an existing voucher and that it
        ' should save its header.
        g_blnEditando = True
        g_blnGuardarEncabezado = True

        ' The header view name depends on the server type. For any other g_strTipoServidor value
        ' dt stays Nothing, and the first dt.Rows access below raises into EventError.
        If g_strTipoServidor = "SQL SERVER" Then
            dt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_tipo_movimiento WHERE id_enc ='" & f_strTexto(dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value) & "'", g_strConexion)
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            dt = SqlS.f_dtDataTable("SELECT * FROM view_con_enc_tipo_movimiento WHERE id_enc ='" & f_strTexto(dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value) & "'", g_strConexion)
        End If

        With frmMovimientoContabilidadRegistro

            .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
            ' Day, month and year come from the header row. A Fec_Enc on day 5 of month 3 gives
            ' txtDia "5", and cboMes gets the uppercased name of month 3 in the current culture.
            .txtDia.Text = DateAndTime.Day(CDate(dt.Rows(0)("Fec_Enc")))
            .cboMes.Text = UCase(MonthName(Month(CDate(dt.Rows(0)("Fec_Enc"))), False))
            .txtAño.Text = Year(CDate(dt.Rows(0)("Fec_Enc")))
            .txtDes.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
            ' The column named obs_enc is bound to obs_enc, so this reads the observations.
            ' The AHO check below reads the same cell.
            .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
            .txtVlrDoc.Text = Format(dt.Rows(0)("Vlr_Doc"), "N2")

            If dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value = "AHO" Then
                .txtObs.Enabled = False
            End If

            Dim dfila As DataGridViewRow
            ' Copies the detail lines already loaded by RowEnter, not fresh database rows. Rows(i)
            ' is the row just added only while the dialog's grid starts empty.
            For i As Integer = 0 To dgv.RowCount - 1
                .dgv.Rows.Add()
                dfila = .dgv.Rows(i)
                dfila.Cells("Codigo").Value = dgv.Rows(i).Cells("codigo").Value
                dfila.Cells("debito").Value = (dgv.Rows(i).Cells("debito").Value)
                dfila.Cells("credito").Value = (dgv.Rows(i).Cells("credito").Value)
                dfila.Cells("cuenta").Value = (dgv.Rows(i).Cells("cuenta").Value)

                dfila.Cells("Codigoniif").Value = dgv.Rows(i).Cells("codigo1").Value
                dfila.Cells("cuentaniif").Value = (dgv.Rows(i).Cells("nombre1").Value)

                dfila.Cells("nit").Value = (dgv.Rows(i).Cells("nit").Value)
                dfila.Cells("tercero").Value = (dgv.Rows(i).Cells("tercero").Value)
                dfila.Cells("item").Value = (dgv.Rows(i).Cells("item").Value)
                ' Str renders a non-negative number with a leading space; for example, 15 becomes
                ' " 15".
                dfila.Cells("ide_detalle").Value = Str(dgv.Rows(i).Cells("ide_detalle").Value)
                dfila.Cells("codigo_tercero").Value = (dgv.Rows(i).Cells("codigo_tercero").Value)
                dfila.Cells("cod_costo").Value = dgv.Rows(i).Cells("cod_costo").Value
                dfila.Cells("cod_tipo").Value = dgv.Rows(i).Cells("cod_tipo").Value
                dfila.Cells("cod_concepto").Value = dgv.Rows(i).Cells("cod_concepto").Value


                ' Running totals start from the labels' current values. Lines (100, 0) and (0,
                ' 100) give Deb 100.00, Cre 100.00 and Dif 0.00 when the labels start at zero.
                .lblDeb.Text = Format((pg.f_Val(.lblDeb.Text) + dgv.Rows(i).Cells("debito").Value), "N2")
                .lblCre.Text = Format((pg.f_Val(.lblCre.Text) + pg.f_Val(dgv.Rows(i).Cells("credito").Value)), "N2")
                .lblDif.Text = Format((pg.f_Val(.lblDif.Text) + pg.f_Val(dgv.Rows(i).Cells("debito").Value) - pg.f_Val(dgv.Rows(i).Cells("credito").Value)), "N2")
            Next i

            ' The voucher number cannot be changed while editing.
            .txtNro.Enabled = False

            ' The header id is stored in the global dIdEncabezado before the dialog opens.
            dIdEncabezado = dt.Rows(0)("Id_Enc")
            .g_strText = Me.Text
            .Tag = Me.Tag
            .btnQuitar.Enabled = False

            ' Only an OK result triggers a new search, so the list shows the saved changes.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If
        End With
        'Actualiza permisos de barra y verifica permisos del registro activo
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            ' If the refreshed permissions deny selection, the form is disposed.
            Dispose()
        End If


EventError:
        Dim strError As String = ""

        If pg.f_blnError(strError) Then
        End If

    End Sub

    ''' <summary>
    ''' Toggles the search panel and keeps the toolbar button's check in step. The button is looked
    ''' up by name again because tsb may point elsewhere. frm_Resize is then called to lay out tlp
    ''' around the new panel state.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)
        txtNoComprobante.Focus()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the shared toolstrip and clears strCadena, which frm_Load uses to build the title.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
        On Error Resume Next
        strCadena = ""
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        ' Salir closes the MDI parent, not just this form.
        mdiContabilidad.Close()
    End Sub

    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Each row change clears both detail grids before reloading. A row whose first cell has no
    ''' value leaves them empty.
    ''' </summary>
    Private Sub dgvMovimiento_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        m_intRow = e.RowIndex 'Actualiza indice fila actual del datagridview
        dgv.RowCount = 0
        dgv1.RowCount = 0
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value Is Nothing Then
            Exit Sub
        Else
            LlenarGrillasDetalles(e.RowIndex)
        End If

    End Sub

    ''' <summary>
    ''' Loads one voucher's detail lines into dgv, ordered by account code. It keeps a single totals
    ''' row in dgv1: cell 0 holds debits, cell 1 credits and cell 2 their difference. Any error from
    ''' f_strNumero reaches the RowEnter event, because this method has no handler.
    ''' </summary>
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        Dim dt As DataTable = Nothing
        If oculto = "1" Then
            dt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle1 WHERE ID_ENC=" & f_strNumero(dgvMovimiento.Item("id_enc", intIndice).Value) & " ORDER BY COD_CUE;", g_strConexion)
        Else
            dt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE ID_ENC=" & f_strNumero(dgvMovimiento.Item("id_enc", intIndice).Value) & " ORDER BY COD_CUE;", g_strConexion)
        End If

        dgv.RowCount = 0

        'Cargar Total Valor Documento al Fnal del Documento en el Detalle Contable        
        With dgv1
            'Actualiza valores 
            dgv1.Rows.Add()
            ' dgv1 was emptied by RowEnter, so the row just added is row 0 and its totals start at
            ' zero.
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
        End With

        'Cargar Total Valor Documento al Fnal del Documento en el Detalle Contable        
        With lblT
            ' lblT gets the document value in words, with the currency names from monedapais and
            ' monedapais1, all uppercased.
            .Text = UCase(pg.f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1 & "", 0))
        End With

        If dt.Rows.Count > 0 Then

            For i As Integer = 0 To dt.Rows.Count - 1
                dgv.Rows.Add()
                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("codigo").Value = dt.Rows(i)("cod_cue")
                    ' Debit and credit are stored as "N2" text, so the totals below parse them
                    ' back through pg.f_Val.
                    .Cells("debito").Value = Format(dt.Rows(i)("deb_det"), "N2")
                    .Cells("credito").Value = Format(dt.Rows(i)("cre_det"), "N2")
                    .Cells("cuenta").Value = dt.Rows(i)("nom_cue")
                    .Cells("codigo1").Value = dt.Rows(i)("cod_cue_niif")
                    .Cells("nombre1").Value = dt.Rows(i)("nom_cue_niif")
                    .Cells("nit").Value = dt.Rows(i)("nit_ter")
                    .Cells("tercero").Value = dt.Rows(i)("nom_ter")
                    .Cells("item").Value = dt.Rows(i)("item")
                    .Cells("ide_Detalle").Value = dt.Rows(i)("ide_det")
                    .Cells("codigo_tercero").Value = dt.Rows(i)("cod_ter")
                    .Cells("cod_tipo").Value = dt.Rows(i)("cod_tipo")
                    .Cells("cod_concepto").Value = dt.Rows(i)("cod_concepto")
                    .Cells("id_encabezado").Value = dt.Rows(i)("id_enc")
                    .Cells("num_enc1").Value = dt.Rows(i)("num_enc")
                    .Cells("cod_tmc1").Value = dt.Rows(i)("cod_tmc")
                    .Cells("cod_costo").Value = dt.Rows(i)("cod_centro_costo")

                End With
                'Cargar Total Valor Documento al Fnal del Documento en el Detalle Contable

                dgv1.Rows(0).Cells(0).Value = Format(pg.f_Val(dgv1.Rows(0).Cells(0).Value) + pg.f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                dgv1.Rows(0).Cells(1).Value = Format(pg.f_Val(dgv1.Rows(0).Cells(1).Value) + (pg.f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value)), "N2")
                ' The difference is recomputed from the two totals each pass instead of being
                ' accumulated.
                dgv1.Rows(0).Cells(2).Value = Format(pg.f_Val(dgv1.Rows(0).Cells(0).Value) - pg.f_Val(dgv1.Rows(0).Cells(1).Value), "N2")

            Next
        End If

    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmNuevo.Click
        Dim dt As DataTable

        'Actualiza permisos de barra y verifica permisos del registro activo
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        ' Needs insert permission. In oculto mode the message below is informational only, and
        ' creation continues.
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoInsert Then
            Exit Sub
        End If
        If oculto = "1" Then
            MsgBox("El modulo de gestion de cartera esta activo. ", MsgBoxStyle.Information, g_strApp)
        End If
        ' Tells the shared registration form that this is a new voucher, not an edit.
        g_blnEditando = False

        ' Same current-year 'CCA' rule as in tsmModificar_Click: while such a voucher exists, no
        ' new voucher is opened.
        dt = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='CCA'  AND YEAR(FEC_ENC)=" & g_intAñoActual, g_strConexion)

        If dt.Rows.Count > 0 Then
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", MsgBoxStyle.Information, g_strApp)
        Else
            frmMovimientoContabilidadRegistro.Tag = Me.Tag
            frmMovimientoContabilidadRegistro.g_strText = Me.Text
            If frmMovimientoContabilidadRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If
            oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
            If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
                Dispose()
            End If
        End If

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmImprimir.Click
        Dim dbSaldo As Double
        Dim dt As DataTable
        Dim dtSaldo As DataTable
        Dim rpt As ReportDocument

        'Actualiza permisos de barra y verifica permisos del registro activo
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Exit Sub
        End If

        On Error GoTo EventError
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"

            ' ImprimirComprobante must fill CON_IMPRIMIR_MOVIMIENTO first. The balance and the
            ' report below both read that table.
            Call ImprimirComprobante()
            If Not m_blnComprobanteListo Then
                Cursor.Current = Cursors.Arrow
                Exit Sub
            End If
            ' The balance belongs to the third party on the first printed row. It sums vlr_cuota
            ' minus vlr_abono over the cartera view rows with vlr_por_pagar > 400 and cod_tmc
            ' other than 'ING'. A negative result is raised to 0; e.g. cuotas 1000 and abonos 1200
            ' give 0. If the print table is empty, dbSaldo keeps its default of 0.
            If oculto = "1" Then
                dt = SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion)
                If dt.Rows.Count > 0 Then
                    dtSaldo = SqlS.f_dtDataTable("SELECT SUM(vlr_cuota) AS cuotas, SUM(vlr_abono) AS abonos FROM view_con_cartera_encabezado_detalle1 WHERE cod_ter ='" & f_strTexto(dt.Rows(0)("cod_ter")) & "' and vlr_por_pagar > 400 and cod_tmc <> 'ING' ", g_strConexion)
                    ' A SUM without GROUP BY returns one row even when nothing matches, so the
                    ' Else branch runs only if the call returns no rows at all.
                    If dtSaldo.Rows.Count > 0 Then
                        dbSaldo = pg.f_Val(dtSaldo.Rows(0)("cuotas")) - pg.f_Val(dtSaldo.Rows(0)("abonos"))
                        If dbSaldo < 0 Then
                            dbSaldo = 0
                        End If
                    Else
                        dbSaldo = 0
                    End If
                End If
            Else
                dt = SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion)
                If dt.Rows.Count > 0 Then
                    dtSaldo = SqlS.f_dtDataTable("SELECT SUM(vlr_cuota) AS cuotas, SUM(vlr_abono) AS abonos FROM view_con_cartera_encabezado_detalle WHERE cod_ter ='" & f_strTexto(dt.Rows(0)("cod_ter")) & "' and vlr_por_pagar > 400 and cod_tmc <> 'ING' ", g_strConexion)
                    If dtSaldo.Rows.Count > 0 Then
                        dbSaldo = pg.f_Val(dtSaldo.Rows(0)("cuotas")) - pg.f_Val(dtSaldo.Rows(0)("abonos"))
                        If dbSaldo < 0 Then
                            dbSaldo = 0
                        End If
                    Else
                        dbSaldo = 0
                    End If
                End If
            End If


            rpt = .g_Reporte
            ' The report file is loaded from the Reportes folder under the application directory.
            rpt.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "Con_Comprobante_Movimiento.rpt")

            ' Formula values must be quoted literals for the report, so embedded single quotes are
            ' doubled first.
            rpt.DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
            rpt.DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"
            ' dbSaldo is turned into text with the current culture's number format.
            rpt.DataDefinition.FormulaFields("saldo").Text = "'" & dbSaldo & "'"

            ' The report reads the print table again after ImprimirComprobante has committed it.
            rpt.SetDataSource(SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))


            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With


EventError:
        Dim strError As String = ""

        If pg.f_blnError(strError) Then
        End If


    End Sub

    ''' <summary>
    ''' Inside one transaction on cn, it empties the whole print table, copies the current voucher's
    ''' detail rows into it and stamps every row with the amount in words. It then commits and sets
    ''' m_blnComprobanteListo. On error the transaction is rolled back and the flag stays False.
    ''' </summary>
    Private Sub ImprimirComprobante()
        m_blnComprobanteListo = False
        On Error GoTo EventError
        g_Tran = cn.BeginTransaction
        ' Every row is deleted, not just this voucher's, so the table only ever holds the voucher
        ' being printed.
        SqlS.f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)

        If oculto = "1" Then
            SqlS.f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO " & "(ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE ID_ENC=" & f_strNumero(dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value) & ";", cn, g_Tran)
        Else
            SqlS.f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO " & "(ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ID_ENC=" & f_strNumero(dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value) & ";", cn, g_Tran)
        End If

        With lblT
            ' Recomputes the same text as LlenarGrillasDetalles, which also updates lblT on
            ' screen.
            .Text = UCase(pg.f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1 & "", 0))
        End With
        ' TOT_LET is set on every row in the table, and after the delete above those rows all
        ' belong to this voucher.
        SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & f_strTexto(lblT.Text) & "';", cn, g_Tran)

        g_Tran.Commit()
        m_blnComprobanteListo = True


EventError:
        Dim strError As String = ""

        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEliminar.Click
        Dim dt As DataTable
        ' The period check and borrar both read the current row, so nothing runs without one.
        If dgvMovimiento.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' A falsy result from f_dblPeriodoCerrado stops the delete before any permission prompt.
        If Not Procedimientos.f_dblPeriodoCerrado(dgvMovimiento.Item("fec_enc", dgvMovimiento.CurrentRow.Index).Value, 0) Then
            Exit Sub
        End If
        borrar()
    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgvMovimiento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Private Sub grp_Enter(sender As Object, e As EventArgs) Handles grp.Enter

    End Sub

    ''' <summary>
    ''' Deletes the current voucher. It checks delete permission and asks for confirmation (default
    ''' No), then opens a transaction. Deletion stops if the voucher has an 'AC', 'CRE' or 'AHO'
    ''' line. Otherwise it deletes all detail lines and frees the linked cartera payments, then
    ''' deletes the header, commits and searches again. Lookups go through g_strConexion and writes
    ''' through cn and g_Tran, so a rollback undoes only the writes.
    ''' </summary>
    Private Sub borrar()
        Dim dt As DataTable
        Dim dtdoc As DataTable
        Dim contador As Integer = 0

        On Error GoTo EventError

        'Actualiza permisos de barra y verifica permisos del registro activo
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoDelete Then
            Exit Sub
        End If
        'Pregunta si se seguro de eliminar el registro
        If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The transaction starts only after the user confirms, and each early exit below rolls it
        ' back.
        g_Tran = cn.BeginTransaction

        If dgvMovimiento.RowCount = 0 Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
        ' The checks read dgv.CurrentRow, so the detail lines must already be loaded.
        If dgv.RowCount = 0 Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        '****Si es oculto se actualiza la tabla con_detalle_movimiento1        *****
        '****Si no es oculto se actualiza la tabla con_detalle_movimiento      *****
        If oculto = "1" Then
            With dgv
                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND num_orden_ingreso > 0 " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                ' A voucher marked obs_enc 'AC' is part of a credit payment and cannot be deleted;
                ' the message shows the matching num_enc and nom_tmc.
                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = 'AC' " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf &
               "porque hace parte de un Abono de credito  " & vbCrLf &
               "El Comprobante que afecta es:  " & dt.Rows(0)("num_enc") & " --> " & dt.Rows(0)("nom_tmc"), MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                ' Vouchers marked 'CRE' (credit) and 'AHO' (savings) are blocked the same way, and
                ' their messages show num_doc.
                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = 'CRE' " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf &
               "porque hace parte de un credito  " & vbCrLf &
               "El Comprobante que afecta es:  " & dt.Rows(0)("num_doc") & " --> " & "CREDITO", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = 'AHO' " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf &
               "porque hace parte de un ahorro  " & vbCrLf &
               "El Comprobante que afecta es:  " & dt.Rows(0)("num_doc") & " --> " & "Ahorro", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_afe ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND num_enc > 0 " & " AND cod_afe = 'NOM' ", g_strConexion)
                ' id_encabezado on any loaded line equals the header's id, because every line in
                ' dgv comes from the same header, so this removes all of its detail lines.
                SqlS.f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO1 WHERE Id_enc =" & f_strNumero(dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value) & ";", cn, g_Tran)
                dtdoc = SqlS.f_dtDataTable("SELECT * FROM con_cartera_detalle1 WHERE num_movimiento =" & f_strNumero(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & " AND " & "tip_movimiento ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dtdoc.Rows.Count <> 0 Then
                    ' Cartera rows paid by this voucher have their payment value zeroed and their
                    ' movement link cleared instead of being deleted.
                    SqlS.f_intSQL("UPDATE con_cartera_detalle1 SET vlr_abono = '0', tip_movimiento = '', num_movimiento ='', des_detalle ='' WHERE num_movimiento =" & f_strNumero(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & " AND " & "tip_movimiento ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", cn, g_Tran)
                End If

                If dgv.RowCount = 0 Then

                    Exit Sub
                End If
                With dgvMovimiento
                    ' The header is deleted after its detail lines, inside the same transaction.
                    SqlS.f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO1 WHERE Id_enc =" & f_strNumero(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value) & ";", cn, g_Tran)
                End With
            End With
        Else
            ' Same steps as the oculto branch, against the tables and views without the "1"
            ' suffix.
            With dgv
                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND num_orden_ingreso > 0 " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = 'AC' " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf &
               "porque hace parte de un Abono de credito  " & vbCrLf &
               "El Comprobante que afecta es:  " & dt.Rows(0)("num_enc") & " --> " & dt.Rows(0)("nom_tmc"), MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = 'CRE' " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf &
               "porque hace parte de un credito  " & vbCrLf &
               "El Comprobante que afecta es:  " & dt.Rows(0)("num_doc") & " --> " & "CREDITO", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_enc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = 'AHO' " & " AND cod_tmc ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dt.Rows.Count <> 0 Then
                    MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf &
               "porque hace parte de un ahorro  " & vbCrLf &
               "El Comprobante que afecta es:  " & dt.Rows(0)("num_doc") & " --> " & "Ahorro", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_afe ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND num_enc > 0 " & " AND cod_afe = 'NOM' ", g_strConexion)
                SqlS.f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO WHERE Id_enc =" & f_strNumero(dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value) & ";", cn, g_Tran)
                dtdoc = SqlS.f_dtDataTable("SELECT * FROM con_cartera_detalle WHERE num_movimiento =" & f_strNumero(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & " AND " & "tip_movimiento ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
                If dtdoc.Rows.Count <> 0 Then
                    SqlS.f_intSQL("UPDATE con_cartera_detalle SET vlr_abono = '0', tip_movimiento = '', num_movimiento ='', des_detalle ='' WHERE num_movimiento =" & f_strNumero(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & " AND " & "tip_movimiento ='" & f_strTexto(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", cn, g_Tran)
                End If

                If dgv.RowCount = 0 Then

                    Exit Sub
                End If
                With dgvMovimiento
                    SqlS.f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE Id_enc =" & f_strNumero(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value) & ";", cn, g_Tran)
                End With
            End With
        End If


        ' After the commit, btnBuscar_Click reloads the list so the deleted voucher disappears.
        g_Tran.Commit()
        btnBuscar_Click(btnBuscar, New EventArgs)

        'Actualiza permisos de barra y verifica permisos del registro activo
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Exit Sub
        End If

' Reached on success too; the rollback depends on the result of pg.f_blnError.
EventError:
        Dim strError As String = ""

        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
End Class
