' Lists the accounting voucher headers whose COD_TMC equals the form's Tag and shows each
' voucher's detail lines, with both the local and the NIIF account codes and running totals. A
' search fills dgvMovimiento, and entering a row triggers LlenarGrillasDetalles, which fills dgv
' with the lines and dgv1 with the totals. Modify copies dgv into
' frmMovimientoContabilidadRegistroniif, print copies the voucher into CON_IMPRIMIR_MOVIMIENTO for
' a Crystal report, and delete removes details, cartera links and the header inside one
' transaction. Toolbar buttons on the shared strip ts are created on every Activated and disposed
' on every Deactivate. Most actions re-check the "Seleccionar" permission afterwards and close or
' dispose the form when it is denied.
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SqlFunctionsS
Imports pg = SySObjects.ProcsGen
Imports Procedimientos = contabilidad.modProcedimientos


Public Class frmMovContabilidadniif
    ''' <summary>
    ''' Index of the last row entered in dgvMovimiento, set by dgvMovimiento_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Stays False until frm_Shown has run. frm_Activated skips its permission check before that,
    ''' because frm_Shown does the first check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Set by ImprimirComprobante only after the print table has been filled and committed.
    ''' tsmImprimir_Click reads it to decide whether to load the report.
    ''' </summary>
    Private m_blnTablaImpresion As Boolean
    Dim m_strSQL As String

    ''' <summary>
    ''' Each new button passes through this field while VisibleMenu builds the toolbar, and the
    ''' field is left pointing at the Buscar button. frm_Resize reads its Checked state to decide
    ''' whether the search panel takes space.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removes this form's buttons from the shared toolbar. Activated adds them again, so without
    ''' this step they would pile up on each switch between forms.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        ' Skipped on the first activation, which comes before Shown. From then on, every return to
        ' the form re-checks select permission and closes the form if it is denied.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing "Buscar" image is ignored, and error handling is restored right after.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0

        With dgvMovimiento
            .AutoGenerateColumns = False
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

        ' Capitalises only the first letter of the shared strCadena for the caption, e.g.
        ' "MOVIMIENTOS" becomes "Movimientos".
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
    End Sub

    ''' <summary>
    ''' With Visible True it adds Nuevo, Modificar, Eliminar, Buscar, Imprimir and Cerrar, plus
    ''' separators tsbSep1 to tsbSep4, each wired to the matching menu handler. With False it
    ''' disposes those same items by name. The names must match between the two branches. On Error
    ''' Resume Next lets a disposal go on past an item that is not present.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' Keeps the Buscar button's checked state in line with whether the search panel is
                ' showing.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                ' Re-points tsb at the Buscar button, because frm_Resize and tsmBuscar_Click rely
                ' on tsb being that button.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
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
            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    ''' <summary>
    ''' Centres the search group at the top, e.g. client width 1000 and group width 400 gives Left
    ''' 300. When Buscar is checked, the layout panel starts below the group with a 4-pixel gap,
    ''' e.g. a 100-high group puts tlp at top 104 with its height reduced by 104. Errors are
    ''' ignored, so a resize before the toolbar buttons exist does not stop the form.
    ''' </summary>
    Private Sub frm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = CInt(Me.ClientRectangle.Width / 2 - .Width / 2)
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
    ''' Doubles single quotes so a value can sit inside a SQL string literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function f_strLiteral(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the header query for the current server type. Mode 0 matches voucher numbers that
    ''' start with the typed text within g_intAñoActual, e.g. "12" matches 12, 120 and 1234. Mode 1
    ''' takes an inclusive date range with no year limit. If neither radio button is checked, no
    ''' WHERE is added. The last row, which has the highest Num_Enc, ends up selected and scrolled
    ''' into view.
    ''' </summary>
    Private Sub BuscarComprobante()
        Dim strSQL As String

        If g_strTipoServidor = "SQL SERVER" Then
            strSQL = "SELECT * FROM view_con_encabezado_tipo_movimiento1 "
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSQL = "SELECT * FROM view_con_enc_tipo_movimiento "
        End If

        If rbtBuscar_0.Checked Then
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL = strSQL & "WHERE COD_TMC='" & f_strLiteral(Me.Tag) & "' AND " & "YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & txtNoComprobante.Text.Replace("'", "''") & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = strSQL & "WHERE COD_TMC='" & f_strLiteral(Me.Tag) & "' AND " & "extract (YEAR from FEC_ENC) =" & g_intAñoActual & " AND NUM_ENC LIKE '" & txtNoComprobante.Text.Replace("'", "''") & "%'"
            End If

        ElseIf rbtBuscar_1.Checked Then
            ' Both dates must parse before any SQL is built. Otherwise the focus moves to the bad
            ' field and nothing is queried.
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
            ' Dates are sent as yyyyMMdd text, which BETWEEN compares inclusively at both ends.
            strSQL = strSQL & _
                " WHERE COD_TMC='" & f_strLiteral(Me.Tag) & "' AND Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"
        End If

        With dgvMovimiento
            ' Binding a new DataSet replaces the previous results. Setting CurrentCell below
            ' raises RowEnter, which refills the detail grids for the selected row.
            .DataSource = SqlS.f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)
            .DataMember = "t"
            .Refresh()
        End With

        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub

    ''' <summary>
    ''' Detail grids are cleared before searching, so they stay empty when the search returns no
    ''' rows. On success, control falls through into the Err_Renamed label as well, so pg.f_blnError
    ''' runs at the end of every completed call.
    ''' </summary>
    Friend Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        On Error GoTo Err_Renamed

        With dgv
            .RowCount = 0
        End With
        With dgv1
            .RowCount = 0
        End With

        BuscarComprobante()

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If

Err_Renamed:
        Call pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Enables the voucher-number box for mode 0 and the two date boxes for mode 1, following the
    ''' radio buttons.
    ''' </summary>
    Private Sub ActivarObjetos()
        pg.ActDes(txtNoComprobante, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFecha0, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskFecha1, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged, rbtBuscar_0.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' The first permission check happens here, before the form is maximised. m_blnMostrado is set
    ''' only afterwards, so later Activated events perform their own checks.
    ''' </summary>
    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Needs update permission. The voucher date then goes to f_dblPeriodoCerrado, and a False
    ''' result stops the edit. Any voucher of type "CCA" in the current year also blocks editing.
    ''' The dialog is filled from the selected header and from dgv, which RowEnter has already
    ''' loaded with this voucher's lines.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        ' Cargar los datos en el formulario de registro
        Dim dt As DataTable = Nothing
        On Error GoTo Err_Renamed
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoUpdate = False Then Exit Sub

        If Procedimientos.f_dblPeriodoCerrado(dgvMovimiento.Item("fec_enc", dgvMovimiento.CurrentRow.Index).Value, 0) = False Then Exit Sub

        Dim resp As String

        Dim dtComprobante As DataTable
        resp = "SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='" & "CCA" & "' " & " AND YEAR(FEC_ENC)=" & g_intAñoActual
        dtComprobante = SqlS.f_dtDataTable(resp, g_strConexion)
        If dtComprobante.Rows.Count > 0 Then
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", vbInformation, g_strApp)
            Exit Sub
        End If

        ' g_blnEditando True and dIdEncabezado set further down are shared with the registration
        ' form, which reads them as an edit of an existing header.
        g_blnEditando = True

        g_blnGuardarEncabezado = True
        Dim resp1 As String

        ' Re-reads the header by id from the server-specific view to get Fec_Enc and Vlr_Doc. The
        ' code takes dt.Rows(0) without checking the row count.
        If g_strTipoServidor = "SQL SERVER" Then
            resp1 = "SELECT * FROM view_con_encabezado_tipo_movimiento1 WHERE id_enc ='" & f_strLiteral(dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value) & "'"
            dt = SqlS.f_dtDataTable(resp1, g_strConexion)

        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            resp1 = "SELECT * FROM view_con_enc_tipo_movimiento WHERE id_enc ='" & f_strLiteral(dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value) & "'"
            dt = SqlS.f_dtDataTable(resp1, g_strConexion)

        End If

        With frmMovimientoContabilidadRegistroniif
            .txtNro.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
            .txtDia.Text = DateAndTime.Day(CDate(dt.Rows(0).Item("Fec_Enc")))
            .cboMes.Text = UCase(MonthName(Month(dt.Rows(0).Item("Fec_Enc"))))
            .txtAño.Text = Year(CDate(dt.Rows(0).Item("Fec_Enc")))
            .txtDes.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
            .txtObs.Text = dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
            .txtVlrDoc.Text = Format(dt.Rows(0).Item("Vlr_Doc"), "N2")
            ' Vouchers whose observation is exactly "AHO" get a read-only observation box in the
            ' dialog.
            If dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value = "AHO" Then
                .txtObs.Enabled = False
            End If

            For i As Integer = 0 To dgv.RowCount - 1
                .dgv.Rows.Add()
                With .dgv.Rows(i)
                    .Cells("Codigo").Value = dgv.Rows(i).Cells("codigo").Value
                    .Cells("debito").Value = dgv.Rows(i).Cells("debito").Value
                    .Cells("credito").Value = dgv.Rows(i).Cells("credito").Value

                    .Cells("cuenta").Value = dgv.Rows(i).Cells("cuenta").Value
                    .Cells("Codigoniif").Value = dgv.Rows(i).Cells("codigo1").Value
                    .Cells("cuentaniif").Value = dgv.Rows(i).Cells("nombre1").Value
                    .Cells("nit").Value = dgv.Rows(i).Cells("nit").Value
                    .Cells("tercero").Value = dgv.Rows(i).Cells("tercero").Value
                    .Cells("item").Value = dgv.Rows(i).Cells("item").Value
                    ' Str turns the detail id into text with a leading space for non-negative
                    ' numbers.
                    .Cells("ide_detalle").Value = Str(dgv.Rows(i).Cells("ide_detalle").Value)
                    .Cells("codigo_tercero").Value = dgv.Rows(i).Cells("codigo_tercero").Value
                    .Cells("cod_costo").Value = dgv.Rows(i).Cells("cod_costo").Value
                    .Cells("cod_tipo").Value = dgv.Rows(i).Cells("cod_tipo").Value
                    .Cells("cod_concepto").Value = dgv.Rows(i).Cells("cod_concepto").Value
                End With
                .lblDeb.Text = Format(pg.f_Val(.lblDeb.Text) + dgv.Rows(i).Cells("debito").Value, "N2")
                .lblCre.Text = Format(pg.f_Val(.lblCre.Text) + pg.f_Val(dgv.Rows(i).Cells("credito").Value), "N2")
                .lblDif.Text = Format(pg.f_Val(.lblDif.Text) + pg.f_Val(dgv.Rows(i).Cells("debito").Value) - pg.f_Val(dgv.Rows(i).Cells("credito").Value), "N2")

            Next

            .txtNro.Enabled = False

            ' Header id handed to the registration form through the shared dIdEncabezado.
            dIdEncabezado = dt.Rows(0).Item("Id_Enc")
            .g_strText = Me.Text
            .Tag = Me.Tag
            .btnQuitar.Enabled = False
            ' Reloads the list only when the dialog reports OK.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If
        End With

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Me.Dispose()
        End If

Err_Renamed:
        Call pg.f_blnError()
    End Sub
#Region "TmsSalir"
    ''' <summary>
    ''' Toggles the search panel and syncs the Buscar button. It calls frm_Resize directly so the
    ''' grid layout shrinks or grows at once.
    ''' </summary>
    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' frm_Resize reads tsb.Checked, so tsb must point at the Buscar button first.
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)
        txtNoComprobante.Focus()
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar and clears strCadena, which frm_Load uses for the caption. On Error
    ''' Resume Next covers the step after Dispose.
    ''' </summary>
    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()

        On Error Resume Next
        strCadena = ""
    End Sub

    ''' <summary>
    ''' Closes the whole MDI container, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        mdiContabilidad.Close()
    End Sub

    Private Sub rbtBuscar_1_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Every row change empties both detail grids first. Rows whose first cell holds no value leave
    ''' the grids empty, and the others are loaded through LlenarGrillasDetalles.
    ''' </summary>
    Private Sub dgvMovimiento_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        m_intRow = e.RowIndex
        dgv.RowCount = 0
        dgv1.RowCount = 0
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value Is Nothing Then
            Exit Sub
        Else
            LlenarGrillasDetalles(e.RowIndex)
        End If
    End Sub
#End Region

#Region "llenar detalles "
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        Dim dt As DataTable
        Dim resp As String

        ' The id is concatenated without quotes, so id_enc must be numeric.
        resp = "SELECT * FROM view_con_encabezado_detalle1 WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;"

        dt = SqlS.f_dtDataTable(resp, g_strConexion)

        dgv.RowCount = 0
        With dgv1
            .Rows.Add()
            ' Totals start at "0.00", so pg.f_Val can add each formatted line value to them.
            .Rows(0).Cells(0).Value = ("0.00")
            .Rows(0).Cells(1).Value = ("0.00")
            .Rows(0).Cells(2).Value = ("0.00")
        End With
        lblT.Text = UCase(pg.f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1, 0))

        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                With dgv
                    .Rows.Add()
                    With .Rows(.RowCount - 1)
                        .Cells("codigo").Value = dt.Rows(i).Item("cod_cue")
                        .Cells("debito").Value = Format(dt.Rows(i).Item("deb_det"), "N2")
                        .Cells("credito").Value = Format(dt.Rows(i).Item("cre_det"), "N2")
                        .Cells("cuenta").Value = dt.Rows(i).Item("nom_cue")
                        .Cells("codigo1").Value = dt.Rows(i).Item("cod_cue_niif")
                        .Cells("nombre1").Value = dt.Rows(i).Item("nom_cue_niif")
                        .Cells("nit").Value = dt.Rows(i).Item("nit_ter")
                        .Cells("tercero").Value = dt.Rows(i).Item("nom_ter")
                        .Cells("item").Value = dt.Rows(i).Item("item")
                        .Cells("ide_Detalle").Value = dt.Rows(i).Item("ide_det")
                        .Cells("codigo_tercero").Value = dt.Rows(i).Item("cod_ter")
                        .Cells("id_encabezado").Value = dt.Rows(i).Item("id_enc")

                        .Cells("num_enc1").Value = dt.Rows(i).Item("num_enc")
                        .Cells("cod_tmc1").Value = dt.Rows(i).Item("cod_tmc")
                        .Cells("cod_costo").Value = dt.Rows(i).Item("cod_centro_costo")
                        .Cells("cod_tipo").Value = dt.Rows(i).Item("cod_tipo")
                        .Cells("cod_concepto").Value = dt.Rows(i).Item("cod_concepto")

                    End With
                    With dgv1
                        .Rows(0).Cells(0).Value = Format(pg.f_Val(.Rows(0).Cells(0).Value) + pg.f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                        .Rows(0).Cells(1).Value = Format(pg.f_Val(.Rows(0).Cells(1).Value) + pg.f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
                        .Rows(0).Cells(2).Value = Format(pg.f_Val(.Rows(0).Cells(0).Value) - pg.f_Val(.Rows(0).Cells(1).Value), "N2")
                    End With
                End With
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Needs insert permission and clears g_blnEditando so the registration form starts a new
    ''' voucher. Any voucher of type "ICC" in the current year blocks creation. The dialog gets this
    ''' form's Tag, used as the movement-type filter in searches, and its caption.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        Dim dt As DataTable
        Dim resp As String

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoInsert = False Then Exit Sub

        g_blnEditando = False
        resp = "SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='" & "ICC" & "' " & " AND YEAR(FEC_ENC)=" & g_intAñoActual
        dt = SqlS.f_dtDataTable(resp, g_strConexion)
        If dt.Rows.Count > 0 Then
            MsgBox("Ya existe un comprobante de cierre para el periodo. ", vbInformation, g_strApp)
        Else
            frmMovimientoContabilidadRegistroniif.Tag = Me.Tag
            frmMovimientoContabilidadRegistroniif.g_strText = Me.Text
            If frmMovimientoContabilidadRegistroniif.ShowDialog() = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If

            ' After the dialog, losing select permission disposes the form.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
                Me.Dispose()
            End If
        End If
    End Sub

#Region "Tms..."

    ''' <summary>
    ''' Fills the print table for the current voucher, then loads Con_Comprobante_Movimiento.rpt
    ''' from the Reportes folder under the executable's directory. The entity and information
    ''' formula fields get quoted strings with quotes doubled. If the table was not filled, the
    ''' cursor is reset and the report is skipped.
    ''' </summary>
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then Exit Sub

        ' Personalizar el informe

        On Error GoTo Err_Renamed

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"

            ImprimirComprobante()
            If Not m_blnTablaImpresion Then Cursor.Current = Cursors.Arrow : GoTo Err_Renamed

            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"

                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
            End With

            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

Err_Renamed:
        Call pg.f_blnError()
    End Sub


    ''' <summary>
    ''' Runs in one transaction on cn. It empties CON_IMPRIMIR_MOVIMIENTO, copies the selected
    ''' voucher's lines from VIEW_CON_ENCABEZADO_DETALLE1, and stamps every row with TOT_LET, the
    ''' amount in words. The flag turns True only after Commit. An error reported by pg.f_blnError
    ''' rolls back through DeshacerTransaccion.
    ''' </summary>
    Private Sub ImprimirComprobante()
        Dim Resp As String
        On Error GoTo Err_Renamed
        m_blnTablaImpresion = False

        g_Tran = cn.BeginTransaction
        ' Deleting every row first means the report shows only this voucher.
        SqlS.f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)
        Resp = "INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & ";"

        SqlS.f_intSQL(Resp, cn, g_Tran)

        lblT.Text = UCase(pg.f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1, 0))

        SqlS.f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & f_strLiteral(lblT.Text) & "';", cn, g_Tran)

        g_Tran.Commit()
        m_blnTablaImpresion = True

Err_Renamed:
        Dim strMsg As String = ""
        If pg.f_blnError(strMsg) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Needs a selected header, and the period check must not return False, before borrar runs.
    ''' </summary>
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        If dgvMovimiento.CurrentRow Is Nothing Then Exit Sub
        If Procedimientos.f_dblPeriodoCerrado(dgvMovimiento.Item("fec_enc", dgvMovimiento.CurrentRow.Index).Value, 0) = False Then Exit Sub
        borrar()
    End Sub

    Private Sub dgv_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgvMovimiento_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Private Sub grp_Enter(sender As Object, e As EventArgs) Handles grp.Enter

    End Sub

    ''' <summary>
    ''' Needs delete permission and a Yes answer, with No as the default button. Opens g_Tran and
    ''' rolls back on an empty header or detail grid. Five lookups keyed on the selected detail
    ''' line's voucher number and type can each block the delete, with a message and a rollback.
    ''' Only after these does it delete the lines, reset linked cartera rows and delete the header,
    ''' then commit and search again.
    ''' </summary>
    Private Sub borrar()
        Dim v_resp1 As String
        Dim i As Integer = 0

        Dim dtComprobante As DataTable
        On Error GoTo Err_Renamed
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoDelete = False Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction

        If dgvMovimiento.RowCount = 0 Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
        If dgv.RowCount = 0 Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        ' Blocked when any line of this voucher has a num_orden_ingreso above zero.
        v_resp1 = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND num_orden_ingreso > 0 " & " AND cod_tmc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'"
        dtComprobante = SqlS.f_dtDataTable(v_resp1, g_strConexion)
        If dtComprobante.Rows.Count <> 0 Then
            MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbNewLine & "porque hace parte de un INGRESO de almacen  " & vbNewLine & "El Comprobante que afecta es:  " & dtComprobante.Rows(0)("num_orden_ingreso") & " --> " & dtComprobante.Rows(0)("nom_tmc"), vbInformation, g_strApp)
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        ' The next three checks block on obs_enc values "AC", "CRE" and "AHO", each naming the
        ' affected voucher in the message.
        v_resp1 = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = '" & "AC" & "' " & " AND cod_tmc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'"
        dtComprobante = SqlS.f_dtDataTable(v_resp1, g_strConexion)
        If dtComprobante.Rows.Count <> 0 Then
            MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbNewLine & "porque hace parte de un Abono de credito  " & vbNewLine & "El Comprobante que afecta es:  " & dtComprobante.Rows(0)("num_enc") & " --> " & dtComprobante.Rows(0)("nom_tmc"), vbInformation, g_strApp)
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        v_resp1 = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = '" & "CRE" & "' " & " AND cod_tmc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'"
        dtComprobante = SqlS.f_dtDataTable(v_resp1, g_strConexion)
        If dtComprobante.Rows.Count <> 0 Then
            MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbNewLine & "porque hace parte de un credito  " & vbNewLine & "El Comprobante que afecta es:  " & dtComprobante.Rows(0)("num_doc") & " --> " & "CREDITO", vbInformation, g_strApp)
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        v_resp1 = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE1 WHERE num_enc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND obs_enc = '" & "AHO" & "' " & " AND cod_tmc ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'"
        dtComprobante = SqlS.f_dtDataTable(v_resp1, g_strConexion)
        If dtComprobante.Rows.Count <> 0 Then
            MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbNewLine & "porque hace parte de un ahorro  " & vbNewLine & "El Comprobante que afecta es:  " & dtComprobante.Rows(0)("num_doc") & " --> " & "Ahorro", vbInformation, g_strApp)
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        ' Blocked when another entry refers to this number through num_afe with cod_afe "NOM".
        v_resp1 = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_afe ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND num_enc > 0 " & " AND cod_afe = 'NOM' "
        dtComprobante = SqlS.f_dtDataTable(v_resp1, g_strConexion)
        If dtComprobante.Rows.Count <> 0 Then
            MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbNewLine & "porque esta afectada por un comprobate de egreso  " & vbNewLine & "El Comprobante que afecta es:  " & dtComprobante.Rows(0)("num_enc") & " --> " & dtComprobante.Rows(0)("nom_tmc"), vbInformation, g_strApp)
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

        ' Detail lines go first and the header last, both inside g_Tran, so a failure between them
        ' can be rolled back.
        SqlS.f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO1 WHERE Id_enc =" & dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value & ";", cn, g_Tran)


        ' The cartera lookup reads through g_strConexion. Matching cartera detail rows are then
        ' reset inside the transaction, with the abono set to '0' and the movement references
        ' blanked.
        v_resp1 = "SELECT * FROM con_cartera_detalle WHERE num_movimiento =" & dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & "tip_movimiento ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'"
        Dim Da As DataTable
        Da = SqlS.f_dtDataTable(v_resp1, g_strConexion)
        If Da.Rows.Count <> 0 Then
            SqlS.f_intSQL("UPDATE con_cartera_detalle SET vlr_abono = '0', tip_movimiento = '', num_movimiento ='', des_detalle ='' WHERE num_movimiento =" & dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & "tip_movimiento ='" & f_strLiteral(dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", cn, g_Tran)
        End If

        If dgv.RowCount = 0 Then Exit Sub

        SqlS.f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO1 WHERE Id_enc =" & dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)

        g_Tran.Commit()

        ' Re-runs the search so the deleted voucher leaves the list and the detail grids reload.
        btnBuscar_Click(btnBuscar, New EventArgs)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then
            Exit Sub
        End If

' Also reached after a successful commit. pg.f_blnError decides whether DeshacerTransaccion is
' called.
Err_Renamed:
        Dim strMsg As String = ""
        If pg.f_blnError(strMsg) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
End Class
