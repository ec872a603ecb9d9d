' Lists the accounting entries of one movement type, given by the form's Tag, and lets the user
' search, create, edit and print them. A search fills dgvMovimiento, and entering one of its rows
' loads that entry's detail lines into dgv and its totals into dgv1. Editing copies the header and
' those detail lines into frmMovimientoContabilidadRegistro, and printing first refills
' CON_IMPRIMIR_MOVIMIENTO in a transaction before loading a Crystal report over it. The toolbar
' buttons are rebuilt on every activation and disposed on deactivation, and the permission bar is
' refreshed after each action that can change the rows.
Imports Microsoft.VisualBasic.DateAndTime
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects

Public Class frmMovContabilidadSinNumero


#Region "Eventos del Formulario"
    ''' <summary>
    ''' Removes this form's buttons from the shared toolbar ts so another form can put its own
    ''' there.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' Rebuilds the toolbar on each activation. The permission check is skipped until m_blnMostrado
    ''' is set in frm_Shown, because Shown already runs it on first display.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim objPer As clsPermiso
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            objPer = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
            ' The form closes as soon as the user has no select permission on accounting
            ' movements.
            With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
                If .PermisoSelect = False Then Me.Close()
            End With
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error while setting the search button image is ignored, so a missing image does not
        ' stop the grids from being set up.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0
        With dgvMovimiento
            .AutoGenerateColumns = False
            ' These hidden columns still carry data: id_enc keys every detail query, ret_enc and
            ' iva_enc feed dgv1, and vlr_doc is turned into the total in words.
            .Columns("id_enc").Visible = False
            .Columns("ret_enc").Visible = False
            .Columns("iva_enc").Visible = False
            .Columns("vlr_doc").Visible = False
        End With
        With dgv
            .AutoGenerateColumns = False
            .Columns("item").Visible = False
            .Columns("ide_detalle").Visible = False
            .Columns("codigo_tercero").Visible = False
        End With

        ' Capitalizes only the first letter of strCadena for the title, e.g. "MOVIMIENTO CONTABLE"
        ' becomes "Movimiento contable".
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
    End Sub
    ''' <summary>
    ''' Button names must match those looked up in the Else branch and in tsmBuscar_Click. After the
    ''' True branch, tsb refers to the Buscar button.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Errors are ignored throughout, so a missing image or toolbar item does not interrupt the
        ' rest of the build or teardown.
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' The search button shows as pressed exactly while the search panel grp is
                ' visible.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbImprimirCheque"
                tsb.Text = "Imprimir Cheque"
                tsb.Image = My.Resources.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimirCheque_Click
                .Items.Add(tsb)
                tsmImprimirCheque.Image = My.Resources.imprimir24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' The last button built is Cerrar, so tsb is pointed back at Buscar, whose Checked
                ' state frm_Resize reads.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbImprimirCheque").Dispose()
                .Items.Item("tsbSep5").Dispose()
                .Items.Item("tsbCerrar").Dispose()
            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before VisibleMenu has created tsb, and errors are ignored here.
        On Error Resume Next
        With grp
            .Top = 0
            ' Centers the search panel horizontally at the top, e.g. a client width of 1000 and a
            ' panel width of 400 give Left = 300.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            ' The panel is hidden first and shown again only when the Buscar button is checked, so
            ' the layout follows the button state.
            .Visible = False
        End With
        If Not tsb.Checked Then
            With tlp
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With tlp
                ' The table layout starts 4 pixels below the panel and loses that height, e.g. a
                ' panel 100 high gives Top = 104 and Height = client height minus 104.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens the cheque print dialog modally for the selected entry, passing its id_enc. It does
    ''' nothing when no row is current.
    ''' </summary>
    Private Sub tsmImprimirCheque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimirCheque.Click
        If dgvMovimiento.CurrentRow Is Nothing Then Exit Sub

        With frmChequeImprimir
            .m_strIdeEncabezado = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value
            .ShowDialog()
        End With
    End Sub

#End Region

#Region "Procedimientos Generales"
    ''' <summary>
    ''' Rebuilds the list from view_con_encabezado_tipo_movimiento, always restricted to the
    ''' movement type code held in Tag.
    ''' </summary>
    Private Sub BuscarComprobante()
        Dim strSQL As String
        strSQL = "SELECT * FROM view_con_encabezado_tipo_movimiento "
        ' Neither radio checked leaves the query without a WHERE clause, so every row of the view
        ' is loaded.
        If rbtBuscar_0.Checked Then
            'Buscar por clave
            strSQL = strSQL & "WHERE COD_TMC='" & Tag & "' AND " & _
                                "YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(Me.txtNoComprobante.Text, "'", "''") & "%'"
        ElseIf rbtBuscar_1.Checked = True Then
            'Buscar por rango de fechas
            If Not IsDate(Me.mskFecha0.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", vbInformation, g_strApp)
                Me.mskFecha0.Focus()
                Exit Sub
            End If
            If Not IsDate(Me.mskFecha1.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", vbInformation, g_strApp)
                Me.mskFecha1.Focus()
                Exit Sub
            End If
            ' Dates are sent as yyyyMMdd text however they were typed, e.g. 1/2/2024 becomes
            ' 20240201. BETWEEN includes both end dates.
            strSQL = strSQL & " WHERE COD_TMC='" & Tag & "' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & _
                                        "' AND '" & Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"
        End If
        With dgvMovimiento
            ' The query runs on cn under the shared transaction g_Tran and loads into a table
            ' named "t", which DataMember must match.
            .DataSource = SqlS.f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)
            .DataMember = "t"
            .Refresh()
        End With
        ' With results, the last entry by number is scrolled into view and made current, which
        ' also fires RowEnter and loads its details.
        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub
    ''' <summary>
    ''' Runs the search and then refreshes the permission bar, since the number of rows it depends
    ''' on has changed.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo wcError
        Dim objPer As clsPermiso
        Call BuscarComprobante()
        objPer = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
            If .PermisoSelect = False Then Me.Close()
        End With

        Exit Sub
' Errors go to f_blnError, and the handler leaves the method in either outcome.
wcError:
        Dim strError As String = ""
        If f_blnError(strError) Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Passes each search field to ActDes along with the checked state of the radio it belongs to:
    ''' the number box follows rbtBuscar_0, and both date boxes follow rbtBuscar_1.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtNoComprobante, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFecha0, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFecha1, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' First display: checks select permission and closes if it is denied, maximizes the window and
    ''' sets m_blnMostrado so that later activations repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim objPer As clsPermiso

        objPer = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
            If .PermisoSelect = False Then Me.Close()
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True  'El formulario ya se mostro
    End Sub

    ''' <summary>
    ''' Opens the entry under the current row in the registration form for editing, but only with
    ''' update permission.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo wcError
        Dim tpla As DataTable
        Dim objPer As clsPermiso
        objPer = SqlS.f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
            If .PermisoUpdate = False Then
                Exit Sub
            End If
        End With
        ' These globals tell the registration form it is editing an existing entry and that the
        ' header is to be saved.
        g_blnEditando = True
        g_blnGuardarEncabezado = True

        'Todo la parte de la tabla de Encabezado de movimiento
        tpla = SqlS.f_dtDataTable("SELECT * FROM view_con_encabezado_tipo_movimiento WHERE id_enc ='" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)

        With frmMovimientoContabilidadRegistro
            .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
            .txtDia.Text = Day(tpla.Rows(0).Item("Fec_Enc"))
            ' The month is shown by its full name in the current culture, upper-cased, e.g. month
            ' 3 gives the name of March in capitals.
            .cboMes.Text = UCase(MonthName(Month(tpla.Rows(0).Item("Fec_Enc")), False))
            .txtAño.Text = Year(tpla.Rows(0).Item("Fec_Enc"))
            .txtDes.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
            .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
            .txtVlrDoc.Text = Format(tpla.Rows(0).Item("Vlr_Doc"), "N2")

            Dim iCuenta As Integer
            Dim row As DataGridViewRow
            'Todo lo referente a la tabla de detalle
            For iCuenta = 0 To dgv.RowCount - 1
                .dgv.Rows.Add()
                ' The new row is reached by index iCuenta, which is the row just added only when
                ' the target grid starts with no rows.
                row = .dgv.Rows(iCuenta)
                row.Cells("Codigo").Value = dgv.Rows(iCuenta).Cells("codigo").Value
                row.Cells("debito").Value = dgv.Rows(iCuenta).Cells("debito").Value
                row.Cells("credito").Value = dgv.Rows(iCuenta).Cells("credito").Value
                row.Cells("cuenta").Value = dgv.Rows(iCuenta).Cells("cuenta").Value
                row.Cells("nit").Value = dgv.Rows(iCuenta).Cells("nit").Value
                row.Cells("tercero").Value = dgv.Rows(iCuenta).Cells("tercero").Value
                row.Cells("base").Value = dgv.Rows(iCuenta).Cells("base").Value
                row.Cells("item").Value = dgv.Rows(iCuenta).Cells("item").Value
                ' Str turns the number into text with a leading space for non-negative values,
                ' e.g. 15 becomes " 15".
                row.Cells("ide_detalle").Value = Str(dgv.Rows(iCuenta).Cells("ide_detalle").Value)
                row.Cells("codigo_tercero").Value = dgv.Rows(iCuenta).Cells("codigo_tercero").Value
                row = Nothing
                ' Each label keeps a running total built from its own current text, e.g. debit 100
                ' then credit 100 gives lblDif 100.00 and then 0.00.
                .lblDeb.Text = Format(f_Val(.lblDeb.Text) + dgv.Rows(iCuenta).Cells("debito").Value, "N2")
                .lblCre.Text = Format(f_Val(.lblCre.Text) + f_Val(dgv.Rows(iCuenta).Cells("credito").Value), "N2")
                .lblDif.Text = Format(f_Val(.lblDif.Text) + f_Val(dgv.Rows(iCuenta).Cells("debito").Value) - f_Val(dgv.Rows(iCuenta).Cells("credito").Value), "N2")

            Next
            ' The entry number is locked, and dIdEncabezado receives the entry's id before the
            ' modal form opens.
            .txtNro.Enabled = False
            dIdEncabezado = tpla.Rows(0).Item("Id_Enc")

            .ShowDialog()
        End With

        Exit Sub
' On any error, such as a click with no current row, control comes here and leaves without opening
' the form.
wcError:
        Dim strError As String = ""
        If f_blnError(strError) Then
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Toggles the search panel, keeps the toolbar button's pressed state matched to it and re-runs
    ''' the layout so the grids make room for the panel.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtNoComprobante.Focus()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides the shared toolbar, disposes the form and clears strCadena, which supplied the window
    ''' title.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
        On Error Resume Next
        strCadena = ""
    End Sub
    ''' <summary>
    ''' Closes the whole MDI container mdiContabilidad, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiContabilidad.Close()
    End Sub
    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub
#End Region




#Region "Procedimientos Añadidos"
    ''' <summary>
    ''' Index of the last row entered in dgvMovimiento, set in dgvMovimiento_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Set only when ImprimirComprobante commits, and read by tsmImprimir_Click to decide whether
    ''' to show the report.
    ''' </summary>
    Private m_blnImpreso As Boolean
    ''' <summary>
    ''' Shared by VisibleMenu, frm_Resize and tsmBuscar_Click. After the toolbar is built, it holds
    ''' the Buscar button.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

#End Region


    Public Sub New()


        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every row change clears both detail grids first. A row whose first cell is empty, such as
    ''' the grid's new-row line, leaves them empty.
    ''' </summary>
    Private Sub dgvMovimiento_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        m_intRow = e.RowIndex
        dgv.RowCount = 0
        dgv1.RowCount = 0
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            LlenarGrillasDetalles(e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Loads the detail lines of the entry at intIndice, ordered by account code, into dgv and
    ''' builds the single totals row of dgv1.
    ''' </summary>
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)


        Dim tblDetalle As DataTable
        Dim strSQL As String

        strSQL = "SELECT * FROM view_con_encabezado_detalle WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;"

        tblDetalle = SqlS.f_dtDataTable(strSQL, g_strConexion)
        dgv.RowCount = 0

        ' dgv1 is expected to be empty here, as RowEnter clears it, so the added row is row 0.
        ' Cells 0 to 2 hold debit, credit and difference, and cells 3 and 4 hold the header's
        ' retention and IVA.
        With dgv1
            dgv1.Rows.Add()
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
            .Rows(0).Cells(3).Value = "0.00"
            .Rows(0).Cells(4).Value = "0.00"
            .Rows(0).Cells(3).Value = Format(dgvMovimiento.Item("ret_enc", intIndice).Value, "N2")
            .Rows(0).Cells(4).Value = Format(dgvMovimiento.Item("iva_enc", intIndice).Value, "N2")
        End With
        With lblT
            ' lblT shows, in capitals, the result of f_strNumeroPalabra for the document value,
            ' with the currency words from monedapais and monedapais1.
            .Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1 & "", 0))
        End With
        If tblDetalle.Rows.Count > 0 Then

            For i As Integer = 0 To tblDetalle.Rows.Count - 1
                dgv.Rows.Add()
                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("codigo").Value = tblDetalle.Rows(i).Item("cod_cue")
                    .Cells("debito").Value = Format(tblDetalle.Rows(i).Item("deb_det"), "N2")
                    .Cells("credito").Value = Format(tblDetalle.Rows(i).Item("cre_det"), "N2")
                    .Cells("cuenta").Value = tblDetalle.Rows(i).Item("nom_cue")
                    .Cells("nit").Value = tblDetalle.Rows(i).Item("nit_ter")
                    .Cells("tercero").Value = tblDetalle.Rows(i).Item("nom_ter")
                    .Cells("base").Value = tblDetalle.Rows(i).Item("bas_gra")
                    .Cells("item").Value = tblDetalle.Rows(i).Item("item")
                    .Cells("ide_Detalle").Value = tblDetalle.Rows(i).Item("ide_det")
                    .Cells("codigo_tercero").Value = tblDetalle.Rows(i).Item("cod_ter")
                End With
                ' Totals are rebuilt from the formatted text of each new line, e.g. debits 100 and
                ' 50 against one credit of 150 end as 150.00, 150.00 and 0.00.
                dgv1.Rows(0).Cells(0).Value = Format(f_Val(dgv1.Rows(0).Cells(0).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                dgv1.Rows(0).Cells(1).Value = Format(f_Val(dgv1.Rows(0).Cells(1).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
                ' The difference is recomputed from the two totals each time rather than
                ' accumulated.
                dgv1.Rows(0).Cells(2).Value = Format(f_Val(dgv1.Rows(0).Cells(0).Value) - f_Val(dgv1.Rows(0).Cells(1).Value), "N2")
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens the registration form for a new entry of this form's movement type, but only with
    ''' insert permission.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim objPer As clsPermiso
        objPer = SqlS.f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
            If .PermisoInsert = False Then Exit Sub
        End With
        g_blnEditando = False

        ' Tag carries the movement type code, so the new entry gets the same type this list
        ' filters on.
        frmMovimientoContabilidadRegistro.Tag = Me.Tag
        frmMovimientoContabilidadRegistro.Text = Me.Text
        frmMovimientoContabilidadRegistro.ShowDialog()
        ' After the dialog closes the permission bar is refreshed, and the form is disposed if
        ' select permission is now denied.
        objPer = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
            If .PermisoSelect = False Then Me.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Prints the current entry: ImprimirComprobante fills the print table first, and the report is
    ''' shown only if that succeeded.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim objPer As clsPermiso
        objPer = SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento)
        With SqlS.f_ActBarraGeneral(objPer, ts, tsmRegistro, dgvMovimiento)
            If .PermisoSelect = False Then Exit Sub
        End With
        On Error GoTo wcError
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"
            Call ImprimirComprobante()
            If Not m_blnImpreso Then Cursor.Current = Cursors.Arrow : Exit Sub
            With .g_Reporte
                ' Entries of type EGR use the egress voucher layout, which also receives the
                ' manager's and treasurer's names and posts. All other types use the general
                ' voucher layout.
                If Me.Tag = "EGR" Then
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Egreso.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                    ' Formula values are passed as quoted literals, with embedded single quotes
                    ' doubled so a name with an apostrophe stays one literal.
                    .DataDefinition.FormulaFields.Item("Nombre_Gerente").Text = "'" & Replace(UCase(g_strNombreGerente), "'", "''") & "'"
                    .DataDefinition.FormulaFields.Item("Cargo_Gerente").Text = "'" & Replace(UCase(g_strCargoGerente), "'", "''") & "'"
                    .DataDefinition.FormulaFields.Item("Nombre_Tesorero").Text = "'" & Replace(UCase(g_strNombreTesorero), "'", "''") & "'"
                    .DataDefinition.FormulaFields.Item("Cargo_Tesorero").Text = "'" & Replace(UCase(g_strCargoTesorero), "'", "''") & "'"
                Else
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                End If
                .DataDefinition.FormulaFields.Item("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields.Item("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"
                ' The report reads the whole print table, which at this point holds only the
                ' current entry's lines.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
        Exit Sub
wcError:
        Dim strError As String = ""
        If f_blnError(strError) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stages the current entry for printing in one transaction on the shared g_Tran. The table is
    ''' emptied first so that the report sees only this entry's lines.
    ''' </summary>
    Private Sub ImprimirComprobante()
        On Error GoTo wcError
        Dim strSQL As String
        m_blnImpreso = False


        'Se inicia la nueva transacción con un Begin Transaction
        g_Tran = cn.BeginTransaction
        'En el cmd se debe incluir el parámetro Transaction sino se llena con NOTHING
        strSQL = "DELETE FROM CON_IMPRIMIR_MOVIMIENTO;"
        SqlS.f_intSQL(strSQL, cn, g_Tran)
        strSQL = "INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, " & _
                    "NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, " & _
                    "COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & _
                    "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, " & _
                    "NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, " & _
                    "COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC " & _
                    "FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ID_ENC=" & Me.dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & ";"
        SqlS.f_intSQL(strSQL, cn, g_Tran)

        ' The total in words is computed the same way as in LlenarGrillasDetalles and written to
        ' TOT_LET on every staged row.
        Me.lblT.Text = UCase(f_strNumeroPalabra(Str(Me.dgvMovimiento.Item("vlr_doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1 & "", 0))
        SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & Replace(Me.lblT.Text, "'", "''") & "';", cn, g_Tran)

        ' m_blnImpreso becomes True only after the commit, so a failure at any earlier step keeps
        ' printing from going ahead.
        g_Tran.Commit()
        m_blnImpreso = True
        Exit Sub
wcError:
        Dim strError As String = ""
        If f_blnError(strError) Then
            ' On error the transaction is rolled back through DeshacerTransaccion, leaving the
            ' print table as it was and m_blnImpreso False.
            Call SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub


    Private Sub dgvMovimiento_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

End Class
