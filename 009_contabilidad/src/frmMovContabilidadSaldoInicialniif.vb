' Lists opening-balance accounting vouchers from con_encabezado_movimiento_sal_ini for the
' movement type held in Me.Tag, shows the detail lines of whichever header row is entered, and
' opens the registration dialog either empty or pre-filled for editing. The search criteria in grp
' drive BuscarComprobante, which rebinds dgvMovimiento. Its RowEnter handler then fills dgv with
' detail lines and dgv1 with debit, credit and difference totals. Modify, delete and print act on
' the current rows of both grids, so a header must be selected and its details loaded first. Print
' and delete use the shared connection cn and transaction g_Tran, and the toolbar buttons exist
' only while the form is active.
Imports SySObjects.SqlFunciones
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmMovContabilidadSaldoInicialniif

    ''' <summary>
    ''' Index of the header row last entered in dgvMovimiento; it is set by dgvMovimiento_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Becomes True only at the end of frm_Shown, so frm_Activated skips its permission check on
    ''' the first activation, when frm_Shown does that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Set by ImprimirComprobante to show whether the print table was filled and committed.
    ''' tsmImprimir_Click stops before loading a report while it is False.
    ''' </summary>
    Private m_blnImpresionOk As Boolean
    ''' <summary>
    ''' Working variable reused for each button that VisibleMenu creates; other methods depend only
    ''' on the button it is left pointing at.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Used only while building the separators; their names tsbSep1 to tsbSep4 are how the hide
    ''' branch of VisibleMenu finds them again for disposal.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Removes this form's buttons from ts when the form loses activation. frm_Activated adds them
    ''' back, so these two handlers must stay paired or buttons with the same names would pile up.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Makes ts visible and rebuilds the buttons on every activation. After the first show it also
    ''' closes the form if the Select permission has been withdrawn.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ts.Visible = True
        VisibleMenu(True)

        If m_blnMostrado Then
            ' The Select result from f_Permiso is handed to f_ActBarraGeneral together with the
            ' toolbar, the Registro menu and the grid; only its PermisoSelect flag is read here.
            With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
                If Not .PermisoSelect Then
                    Me.Close()
                    Exit Sub
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is off so the designer columns stay in place when a DataSource is bound.
    ''' The key and amount columns are hidden here but are still read by name in later code.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image must not stop the form from loading, so errors are ignored only for this
        ' one assignment.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images.Item("Buscar")
        On Error GoTo 0
        With dgvMovimiento
            .AutoGenerateColumns = False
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
        ' The title comes from the shared strCadena with only its first letter upper-cased. For
        ' example, "SALDO INICIAL" becomes "Saldo inicial".
        Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
    End Sub

    ''' <summary>
    ''' Builds or removes the toolbar mirror of the Registro menu. Afterwards tsb points at
    ''' tsbBuscar; frm_Resize reads tsb.Checked, and tsmBuscar_Click also repoints tsb at
    ''' tsbBuscar before calling it.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        ' Lets the hide branch go on when an item is not found, for example if the form is
        ' deactivated before the buttons were ever added.
        On Error Resume Next
        With ts
            If Visible Then

                'Hacer visible
                tsb = New ToolStripButton
                ' The button names matter: the hide branch and tsmBuscar_Click look the buttons up
                ' by these strings.
                tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar" : tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar" : tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images.Item("buscar")
                ' The Buscar button starts checked when the search panel is already open, so the
                ' toggle survives a deactivate and activate cycle.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb) : tsmBuscar.Image = frmImg.img.Images.Item("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir" : tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsb = .Items("tsbBuscar")
            Else
                'Hacer no visible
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
            ' The Salir menu image is set on both branches.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With

    End Sub

    ''' <summary>
    ''' Centres grp at the top and hides it, then shows it again only while the Buscar button is
    ''' checked. tlp takes the remaining height below a 4-pixel gap. For example, with a client
    ''' height of 600 and grp.Height 80, tlp starts at y=84 and is 516 high.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Errors are ignored, for example when tsb is still Nothing because VisibleMenu has not
        ' run yet.
        On Error Resume Next
        With grp
            .Top = 0 : .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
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
    ''' Number search is limited to the movement type in Me.Tag and to g_intAñoActual, and matches
    ''' NUM_ENC by prefix with single quotes doubled. Date search filters on the type and date range.
    ''' </summary>
    Private Sub BuscarComprobante()
        ' The two server branches build the same SELECT; only the year filter differs between the
        ' SQL Server and Firebird dialects.
        Dim strSQL As String = ""

        If g_strTipoServidor = "SQL SERVER" Then
            strSQL = "SELECT * FROM con_encabezado_movimiento_sal_ini "
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSQL = "SELECT * FROM con_encabezado_movimiento_sal_ini "
        End If

        ' rbtBuscar_0 searches by number and rbtBuscar_1 by date range. For example, typing "12"
        ' matches NUM_ENC values 12, 120 and 1205 within the current year.
        If rbtBuscar_0.Checked Then
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL &= "WHERE COD_TMC='" & Me.Tag & "' AND " & _
                          "YEAR(FEC_ENC)=" & g_intAñoActual & " AND " & _
                          "NUM_ENC LIKE '" & txtNoComprobante.Text.Replace("'", "''") & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL &= "WHERE COD_TMC='" & Me.Tag & "' AND " & _
                          "extract (YEAR from FEC_ENC)=" & g_intAñoActual & " AND " & _
                          "NUM_ENC LIKE '" & txtNoComprobante.Text.Replace("'", "''") & "%'"

            End If
        ElseIf rbtBuscar_1.Checked Then
            ' Both dates are checked before any SQL is run; the first invalid field gets the focus
            ' and the grid is not reloaded.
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
            ' Dates are sent as yyyyMMdd literals, which the server reads the same under any setting.
            strSQL &= " WHERE COD_TMC='" & Me.Tag & "' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"
        End If
        ' The query runs on cn within g_Tran, and the result table is named "t", which is why
        ' DataMember is set to it.
        With dgvMovimiento
            .DataSource = f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)
            .DataMember = "t"
            .Refresh()
        End With
        ' With rows sorted by Num_Enc, the last row holds the highest number. It is scrolled into
        ' view and made current, which raises RowEnter and loads its details.
        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub

    ''' <summary>
    ''' Declared Friend and called directly by tsmEliminar_Click to refresh after a delete. The
    ''' detail grids are cleared first so no stale lines remain when the search finds nothing.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo CatchError
        With dgv
            .RowCount = 0
        End With
        With dgv1
            .RowCount = 0
        End With
        BuscarComprobante()
        With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoSelect Then
                Me.Close()
            End If
        End With
' Execution also falls through to this label after success, so f_blnError runs on every call.
CatchError:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Enables only the inputs of the selected search mode: the number box for rbtBuscar_0 and both
    ''' date boxes for rbtBuscar_1.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtNoComprobante, rbtBuscar_0.Checked, , "Vacio", "Vacio")
        ActDes(mskFecha0, rbtBuscar_1.Checked, , "Vacio", "Vacio")
        ActDes(mskFecha1, rbtBuscar_1.Checked, , "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' ActivarObjetos sets enabled states only from the current checks. Repeated calls from the
    ''' several handlers wired to these events therefore end in the same state.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Performs the first permission check, maximizes the form and then enables the check in
    ''' frm_Activated.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoSelect Then Me.Close()
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Requires Update permission. The header fields come from the grid row, and the date parts and
    ''' Vlr_Doc come from a fresh query by id_enc. The already loaded detail lines in dgv are then
    ''' copied into the dialog's grid.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo CatchError
        Dim dtTemporal As DataTable
        With f_ActBarraGeneral(f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoUpdate Then Exit Sub
        End With

        ' These global flags are set before the dialog opens; tsmNuevo_Click sets g_blnEditando to
        ' False for the new-entry path.
        g_blnEditando = True
        g_blnGuardarEncabezado = True

        ' Rows(0) is read below, so the header must still exist in the table under the selected
        ' id_enc.
        dtTemporal = f_dtDataTable("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE id_enc ='" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)

        With frmMovimientoContabilidadSaldoInicialRegistroniif
            .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
            ' The date is split into day, upper-cased month name and year for the dialog's
            ' separate date fields.
            .txtDia.Text = DateAndTime.Day(CDate(dtTemporal.Rows(0).Item("Fec_Enc")))
            .cboMes.Text = UCase(MonthName(Month(CDate(dtTemporal.Rows(0).Item("Fec_Enc")))))
            .txtAño.Text = Year(CDate(dtTemporal.Rows(0).Item("Fec_Enc")))
            .txtDes.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
            .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
            .txtVlrDoc.Text = Format(dtTemporal.Rows(0).Item("Vlr_Doc"), "N2")
            Dim nDetalle As Integer
            ' Relies on dgv already holding the details of the current header, which RowEnter
            ' loaded.
            For nDetalle = 0 To dgv.RowCount - 1
                'Crear la fila para el detalle
                .dgv.Rows.Add()
                With .dgv.Rows(nDetalle)
                    .Cells("Codigo").Value = dgv.Rows(nDetalle).Cells("codigo").Value
                    .Cells("debito").Value = dgv.Rows(nDetalle).Cells("debito").Value
                    .Cells("credito").Value = dgv.Rows(nDetalle).Cells("credito").Value
                    .Cells("cuenta").Value = dgv.Rows(nDetalle).Cells("cuenta").Value
                    .Cells("nit").Value = dgv.Rows(nDetalle).Cells("nit").Value
                    .Cells("tercero").Value = dgv.Rows(nDetalle).Cells("tercero").Value
                    .Cells("item").Value = dgv.Rows(nDetalle).Cells("item").Value
                    ' Str adds a leading space before positive numbers; for example, 15 becomes "
                    ' 15".
                    .Cells("ide_detalle").Value = Str(dgv.Rows(nDetalle).Cells("ide_detalle").Value)
                    .Cells("codigo_tercero").Value = dgv.Rows(nDetalle).Cells("codigo_tercero").Value
                End With

                ' The totals add onto whatever the labels already show. Starting from zero, a line
                ' with debit 100 and credit 40 gives 100.00, 40.00 and a difference of 60.00.
                .lblDeb.Text = Format(f_Val(.lblDeb.Text) + dgv.Rows(nDetalle).Cells("debito").Value, "N2")
                .lblCre.Text = Format(f_Val(.lblCre.Text) + f_Val(dgv.Rows(nDetalle).Cells("credito").Value), "N2")
                .lblDif.Text = Format(f_Val(.lblDif.Text) + f_Val(dgv.Rows(nDetalle).Cells("debito").Value) - f_Val(dgv.Rows(nDetalle).Cells("credito").Value), "N2")
            Next nDetalle
            ' dIdEncabezado carries the header id to the dialog, and the number field is locked so
            ' it cannot change while editing.
            .txtNro.Enabled = False : dIdEncabezado = dtTemporal.Rows(0).Item("Id_Enc")
            .Tag = Me.Tag : .g_strText = Me.Text
            ' The list is reloaded only when the dialog returns OK.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If
        End With

        ' Permissions are checked again after the dialog closes; if Select is denied, the form is
        ' disposed.
        With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoSelect Then Me.Dispose()
        End With
' Also reached after success, so f_blnError runs on every call.
CatchError:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Layout is not set here. frm_Resize first hides grp and then decides from the button's
        ' Checked state, so Checked must match grp.Visible before it is called.
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtNoComprobante.Focus()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is wired only through AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides ts and clears strCadena, from which frm_Load builds the title.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
        On Error Resume Next
        strCadena = ""
    End Sub

    ''' <summary>
    ''' Closes mdiContabilidad rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiContabilidad.Close()
    End Sub

    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Every handler here uses designer controls, which exist only after InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both detail grids are cleared on every row change. A row whose first cell is Nothing stays
    ''' with empty details.
    ''' </summary>
    Private Sub dgvMovimiento_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        m_intRow = e.RowIndex
        dgv.RowCount = 0
        dgv1.RowCount = 0
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value Is Nothing Then Exit Sub
        LlenarGrillasDetalles(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Loads detail lines from the view for the header's ID_ENC, ordered by COD_CUE. dgv1 is a
    ''' single totals row reset to 0.00, and lblT shows vlr_doc in words.
    ''' </summary>
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        Dim dtConsulta As DataTable
        dtConsulta = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle_sal_ini WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;", g_strConexion)
        dgv.RowCount = 0

        With dgv1
            dgv1.Rows.Add()
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
        End With
        ' The header value is written in words with the currency names in monedapais and
        ' monedapais1, then upper-cased.
        lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1, 0))

        If dtConsulta.Rows.Count > 0 Then
            Dim intI As Integer
            For intI = 0 To dtConsulta.Rows.Count - 1
                dgv.Rows.Add()
                'Crear la fila para el detalle
                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("codigo").Value = dtConsulta.Rows(intI).Item("cod_cue")
                    .Cells("debito").Value = Format(dtConsulta.Rows(intI).Item("deb_det"), "N2")
                    .Cells("credito").Value = Format(dtConsulta.Rows(intI).Item("cre_det"), "N2")
                    .Cells("cuenta").Value = dtConsulta.Rows(intI).Item("nom_cue")
                    .Cells("nit").Value = dtConsulta.Rows(intI).Item("nit_ter")
                    .Cells("tercero").Value = dtConsulta.Rows(intI).Item("nom_ter")
                    .Cells("item").Value = dtConsulta.Rows(intI).Item("item")
                    .Cells("ide_Detalle").Value = dtConsulta.Rows(intI).Item("ide_det")
                    .Cells("codigo_tercero").Value = dtConsulta.Rows(intI).Item("cod_ter")
                    .Cells("num_enc1").Value = dtConsulta.Rows(intI).Item("num_enc")
                    .Cells("cod_tmc1").Value = dtConsulta.Rows(intI).Item("cod_tmc")
                    .Cells("id_encabezado").Value = dtConsulta.Rows(intI).Item("id_enc")
                End With
                With dgv1
                    .Rows(0).Cells(0).Value = Format(f_Val(.Rows(0).Cells(0).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                    .Rows(0).Cells(1).Value = Format(f_Val(.Rows(0).Cells(1).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
                    .Rows(0).Cells(2).Value = Format(f_Val(.Rows(0).Cells(0).Value) - f_Val(.Rows(0).Cells(1).Value), "N2")
                End With
            Next intI
        End If
    End Sub

    ''' <summary>
    ''' Requires Insert permission and allows only one opening-balance header. If any header with
    ''' cod_tmc 'NIF' exists, a message is shown and nothing is opened.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim dtTemporal As DataTable
        With f_ActBarraGeneral(f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoInsert Then Exit Sub
        End With
        ' The check uses the literal 'NIF', not Me.Tag.
        dtTemporal = f_dtDataTable("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc ='NIF' ", g_strConexion)
        If dtTemporal.Rows.Count > 0 Then
            MsgBox("Ya existe el movimiento de saldo inicial, por lo tanto no se puede registrar más movimientos de este tipo. ", MsgBoxStyle.Information, g_strApp)
        Else
            g_blnEditando = False
            frmMovimientoContabilidadSaldoInicialRegistroniif.Tag = Me.Tag
            frmMovimientoContabilidadSaldoInicialRegistroniif.g_strText = Text

            ' The dialog reads Tag and g_strText for the movement type and title; the list is
            ' reloaded only on OK.
            If frmMovimientoContabilidadSaldoInicialRegistroniif.ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If

            With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
                If Not .PermisoSelect Then Me.Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Requires Select permission. ImprimirComprobante first fills con_imprimir_movimiento, and the
    ''' report is then bound to that table.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmImprimir.Click
        With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoSelect Then Exit Sub
        End With

        On Error GoTo CatchError
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"

            ImprimirComprobante()
            ' Stops with the normal cursor restored if the print table could not be filled.
            If Not m_blnImpresionOk Then Cursor.Current = Cursors.Arrow : Exit Sub

            With .g_Reporte
                ' Movement type EGR uses the egreso layout, which also gets the manager and
                ' treasurer names and titles.
                If Me.Tag = "EGR" Then
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Egreso.rpt", OpenReportMethod.OpenReportByDefault)
                    ' Each value is wrapped in single quotes with any embedded quotes doubled, so
                    ' the formula field receives a string literal.
                    .DataDefinition.FormulaFields("Nombre_Gerente").Text = "'" & Replace(UCase(g_strNombreGerente), "'", "''") & "'"
                    .DataDefinition.FormulaFields("Cargo_Gerente").Text = "'" & Replace(UCase(g_strCargoGerente), "'", "''") & "'"
                    .DataDefinition.FormulaFields("Nombre_Tesorero").Text = "'" & Replace(UCase(g_strNombreTesorero), "'", "''") & "'"
                    .DataDefinition.FormulaFields("Cargo_Tesorero").Text = "'" & Replace(UCase(g_strCargoTesorero), "'", "''") & "'"
                Else
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt", OpenReportMethod.OpenReportByDefault)
                End If
                .DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"

                ' The whole print table is used as the data source. ImprimirComprobante has just
                ' emptied it and refilled it with the current header only.
                .SetDataSource(f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
CatchError:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Sets m_blnImpresionOk to False first so any error leaves it False. The delete, insert and
    ''' amount-in-words update run in one transaction on cn.
    ''' </summary>
    Private Sub ImprimirComprobante()
        m_blnImpresionOk = False
        On Error GoTo CatchError
        'Comenzar transacción
        g_Tran = cn.BeginTransaction
        'Borrar detalles anteriores
        f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)
        f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, " & _
                 "NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, " & _
                 "COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, " & _
                 "COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & _
                 "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, " & _
                 "NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, " & _
                 "COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, " & _
                 "COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC " & _
                 "FROM VIEW_CON_ENCABEZADO_DETALLE_SAL_INI " & _
                 "WHERE ID_ENC=" & dgvMovimiento.Item("Id_Enc", dgvMovimiento.CurrentRow.Index).Value & ";", cn, g_Tran)

        ' lblT is recomputed for the current row, and its text is written to TOT_LET on every
        ' staged row.
        lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("Vlr_Doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1, 0))
        f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & lblT.Text & "';", cn, g_Tran)

        'Confirmar transacción
        g_Tran.Commit()
        m_blnImpresionOk = True
' Also reached after the commit. The transaction is rolled back only when f_blnError reports an
' error.
CatchError:
        Dim strError As String = ""
        If f_blnError(strError) Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Requires Delete permission and asks for confirmation with No as the default button. Details,
    ''' any linked portfolio rows and then the header are changed inside one transaction.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEliminar.Click
        Dim dtTemporal As DataTable
        With f_ActBarraGeneral(f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoDelete Then Exit Sub
        End With
        On Error GoTo CatchError
        If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        g_Tran = cn.BeginTransaction

        ' This zeroes the NIIF opening columns on every contabilidad row, since there is no WHERE.
        ' It runs before the grid checks, whose rollbacks undo it when nothing is selected.
        f_intSQL("UPDATE contabilidad SET sal_0_niif = 0, deb_0_niif = 0, cre_0_niif = 0 ", cn, g_Tran)

        If dgvMovimiento.RowCount = 0 Then DeshacerTransaccion(g_Tran) : Exit Sub
        If dgv.RowCount = 0 Then DeshacerTransaccion(g_Tran) : Exit Sub

        With dgv
            ' Details are deleted by the id_encabezado of dgv's current row, which RowEnter filled
            ' from the selected header.
            f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO_SAL_INI WHERE Id_enc ='" & dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value & "'", cn, g_Tran)

            ' Portfolio rows linked by number and type are reset rather than deleted: the payment
            ' is set to 0 and the link fields are cleared. The lookup runs through g_strConexion,
            ' outside the transaction.
            dtTemporal = f_dtDataTable("SELECT * FROM con_cartera_detalle WHERE num_movimiento =" & dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & _
                                                   "tip_movimiento ='" & dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value & "'", g_strConexion)
            If dtTemporal.Rows.Count <> 0 Then
                f_intSQL("UPDATE con_cartera_detalle SET vlr_abono = '0', tip_movimiento = '', num_movimiento ='', des_detalle ='' WHERE num_movimiento =" & dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & _
                                                       "tip_movimiento ='" & dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value & "'", cn, g_Tran)
            End If
        End With
        With dgvMovimiento
            ' The header is deleted last, after its details.
            f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO_SAL_INI WHERE Id_enc ='" & dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & "'", cn, g_Tran)
        End With
        'Confirmar transacción
        g_Tran.Commit()

        ' btnBuscar_Click clears both detail grids and reloads the list.
        btnBuscar_Click(btnBuscar, New System.EventArgs)

        With f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv), ts, tsmRegistro, dgvMovimiento)
            If Not .PermisoSelect Then Me.Close() : Exit Sub
        End With
' Reached on success too. The transaction is rolled back only when f_blnError reports an error.
CatchError:
        Dim strError As String = ""
        If f_blnError(strError) Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
