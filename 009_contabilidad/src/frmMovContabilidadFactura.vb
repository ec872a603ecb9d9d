' Lists the accounting vouchers of one movement code, held in Me.Tag, and lets the user create,
' modify, print or delete them. A search by number prefix within g_intAñoActual, or by date range,
' fills dgvMovimiento. Entering a header row loads its detail lines into dgv and the debit, credit
' and difference totals into dgv1. The shared strip ts gets this form's buttons on Activated and
' loses them on Deactivate, and most actions recheck select permission through f_ActBarraGeneral
' afterwards, closing or disposing the form when it is denied. Printing and deleting run their SQL
' in a transaction held in g_Tran on the connection cn.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmMovContabilidadFactura
    ''' <summary>
    ''' Index of the header row most recently entered in dgvMovimiento, written by the RowEnter
    ''' handler.
    ''' </summary>
    Private m_intRow As Integer
#Region "Declaraciones"
    ''' <summary>
    ''' Becomes True only at the end of Shown, so Activated rechecks select permission only on
    ''' activations after the form has first been shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Result flag of ImprimirComprobante: False until its staging transaction commits, and read by
    ''' tsmImprimir_Click before it loads the report.
    ''' </summary>
    Private m_blnImpreso As Boolean
    ''' <summary>
    ''' Reused for every toolbar button VisibleMenu creates; it is left pointing at the Buscar
    ''' button, whose Checked state frm_Resize reads to choose the layout.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
#End Region
#Region "Eventos del Formulario"
    ''' <summary>
    ''' Removes this form's buttons from the shared strip ts, so the next active form can add its
    ''' own without duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' Shows the strip and rebuilds the buttons on every activation, then rechecks select
    ''' permission once the form has been shown.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If Me.m_blnMostrado Then
            ' If the current user has no select permission for accounting movements, the form
            ' closes.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Suppresses only an error from a missing image; On Error GoTo 0 restores normal error
        ' raising for the rest of Load.
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0

        With Me.dgvMovimiento
            ' Only designer columns are shown. The hidden id_enc and vlr_doc still hold values
            ' that the detail query, the amount in words, printing and deletion read.
            .AutoGenerateColumns = False
            .Columns("id_enc").Visible = False
            .Columns("ret_enc").Visible = False
            .Columns("iva_enc").Visible = False
            .Columns("vlr_doc").Visible = False
        End With
        With Me.dgv
            .AutoGenerateColumns = False
            ' These hidden detail columns are still copied into the registration form when a
            ' voucher is modified.
            .Columns("item").Visible = False
            .Columns("ide_detalle").Visible = False
            .Columns("codigo_tercero").Visible = False
        End With

        ' Builds the title from strCadena with only the first character upper case, e.g.
        ' "COMPROBANTE DIARIO" becomes "Comprobante diario". FormClosed clears strCadena.
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
    End Sub
    ''' <summary>
    ''' With True, adds Nuevo, a separator, Modificar, Eliminar, a separator, Buscar, a separator,
    ''' Imprimir, a separator and Cerrar to ts. With False, disposes the same items by name, so the
    ''' names must match in both branches. On Error Resume Next stops a missing item or image from
    ''' raising an error.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                Me.tsmNuevo.Image = frmImg.img.Images("nuevo")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                Me.tsmModificar.Image = frmImg.img.Images("modificar")
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                Me.tsmEliminar.Image = frmImg.img.Images("eliminar")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' The Buscar button starts checked when the search panel grp is already visible.
                tsb.Checked = Me.grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                Me.tsmBuscar.Image = frmImg.img.Images("buscar")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                Me.tsmImprimir.Image = frmImg.img.Images("imprimir")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Points tsb back at the Buscar button after the loop of creations; frm_Resize
                ' depends on this.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else
                ' Disposing an item also removes it from the strip's Items collection.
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
            ' Runs in both branches, so the Salir menu image is set on every activation and
            ' deactivation.
            Me.tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    ''' <summary>
    ''' Centres grp at the top and hides it, then shows it again only when Buscar is checked. tlp
    ''' either fills the client area or starts 4 pixels below grp. For example, with an 800x600
    ''' client and a 300x100 grp, grp.Left is 250 and tlp gets y=104 and height 496. On Error Resume
    ''' Next covers a Resize that arrives before VisibleMenu has assigned tsb.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With Me.grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        If Not Me.tsb.Checked Then
            With Me.tlp
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            Me.grp.Visible = True
            With Me.tlp
                .SetBounds(0, Me.grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - Me.grp.Height - 4)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Builds the header query for the movement code in Me.Tag, binds the result ordered by Num_Enc
    ''' to dgvMovimiento, and selects the last row. An invalid date leaves the grid unchanged.
    ''' </summary>
    Private Sub BuscarComprobante()
        Dim strSQL As String = ""
        ' Only "SQL SERVER" and "FIREBIRDSQL" select a view. The two servers use different view names
        ' and different year syntax below.
        If g_strTipoServidor = "SQL SERVER" Then
            strSQL = "SELECT * FROM view_con_encabezado_tipo_movimiento "
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSQL = "SELECT * FROM view_con_enc_tipo_movimiento "

        End If

        ' The number search is a prefix match inside the current working year. For example, "12"
        ' matches 12, 120 and 1234, and an empty box matches every voucher of that year.
        If Me.rbtBuscar_0.Checked Then
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL = strSQL & "WHERE COD_TMC='" & SqlTexto(Me.Tag) & "' AND " & "YEAR(FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(Me.txtNoComprobante.Text, "'", "''") & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL = strSQL & "WHERE COD_TMC='" & SqlTexto(Me.Tag) & "' AND " & "extract (YEAR from FEC_ENC)=" & g_intAñoActual & " AND NUM_ENC LIKE '" & Replace(Me.txtNoComprobante.Text, "'", "''") & "%'"
            End If
        ElseIf rbtBuscar_1.Checked Then
            'Buscar por fecha
            If Not IsDate(Me.mskFecha0.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
                Me.mskFecha0.Focus()
                Exit Sub
            ElseIf Not IsDate(Me.mskFecha1.Text) Then
                MsgBox("Debe ingresar una fecha valida (dd/mm/aaaa).", MsgBoxStyle.Information, g_strApp)
                Me.mskFecha1.Focus()
                Exit Sub
            Else
                ' Both dates are written as year-first text literals, the search is limited to
                ' this screen's movement code, and BETWEEN includes both ends of the range.
                Dim strFormatoFecha As String = If(g_strTipoServidor = "SQL SERVER", "yyyyMMdd", "yyyy-MM-dd")
                strSQL &= " WHERE COD_TMC='" & SqlTexto(Me.Tag) & "' AND Fec_Enc" & " BETWEEN " & "'" & Format(CDate(Me.mskFecha0.Text), strFormatoFecha) & "' AND " & "'" & Format(CDate(Me.mskFecha1.Text), strFormatoFecha) & "'"
            End If

        End If
        With Me.dgvMovimiento
            ' The query runs on cn within g_Tran, and the result table is named "t" so DataMember
            ' can point at it.
            .DataSource = f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)
            .DataMember = "t"
            .Refresh()
        End With

        ' Ordering by Num_Enc makes the last row the highest number. Moving the current cell to
        ' that row makes RowEnter load its details.
        If Me.dgvMovimiento.RowCount > 0 Then
            Me.dgvMovimiento.FirstDisplayedScrollingRowIndex = Me.dgvMovimiento.RowCount - 1
            Me.dgvMovimiento.Rows.Item(Me.dgvMovimiento.RowCount - 1).Selected = True
            Me.dgvMovimiento.CurrentCell = Me.dgvMovimiento.Rows(Me.dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Any runtime error jumps to L0, where f_blnError handles it.
        On Error GoTo L0
        ' Clearing both detail grids first means stale lines from the previous selection do not
        ' stay when the search returns no rows.
        Me.dgv.RowCount = 0
        Me.dgv1.RowCount = 0

        Call BuscarComprobante()

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If
L0:
        If f_blnError() Then
        End If
    End Sub
    ''' <summary>
    ''' Enables the number box only for the number search and the two date boxes only for the date
    ''' search, through ActDes with the "Vacio" arguments.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(Me.txtNoComprobante, Me.rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        ActDes(Me.mskFecha0, Me.rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        ActDes(Me.mskFecha1, Me.rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged, rbtBuscar_0.CheckedChanged, rbtBuscar_0.CheckedChanged
        Call ActivarObjetos()
    End Sub
    ''' <summary>
    ''' Runs after the first Activated. It does the initial permission check, maximizes the form,
    ''' then sets m_blnMostrado so later activations repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        Me.m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Proceeds only with update permission and when f_dblPeriodoCerrado returns true for the
    ''' voucher date. It re-reads the header by id_enc, fills
    ''' frmMovimientoContabilidadFacturaRegistro from the grid row and its detail lines, shows it
    ''' modally, and searches again when it returns OK. With no current row, the error jumps to L0.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim dtbMovimiento As DataTable = Nothing
        On Error GoTo L0
        If Not f_ActBarraGeneral(f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoUpdate Then
            Exit Sub
        ElseIf Not f_dblPeriodoCerrado(Me.dgvMovimiento.Item("fec_enc", Me.dgvMovimiento.CurrentRow.Index).Value, 0) Then
            Exit Sub
        Else
            ' Global flags that tell the registration form it is editing an existing voucher and
            ' should save its header.
            g_blnEditando = True
            g_blnGuardarEncabezado = True

            If g_strTipoServidor = "SQL SERVER" Then
                dtbMovimiento = f_dtDataTable("SELECT * FROM view_con_encabezado_tipo_movimiento WHERE id_enc ='" & SqlTexto(Me.dgvMovimiento.Item("id_enc", Me.dgvMovimiento.CurrentRow.Index).Value) & "'", g_strConexion)
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                dtbMovimiento = f_dtDataTable("SELECT * FROM view_con_enc_tipo_movimiento WHERE id_enc ='" & SqlTexto(Me.dgvMovimiento.Item("id_enc", Me.dgvMovimiento.CurrentRow.Index).Value) & "'", g_strConexion)
            End If

            With frmMovimientoContabilidadFacturaRegistro
                .txtNro.Text = Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value

                .txtFecha.Text = Format(CDate(Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")
                ' Day, upper-case month name (current culture) and year are split from the Fec_Enc
                ' re-read from the view, not from the grid cell.
                .txtDia.Text = DateAndTime.Day(CDate(dtbMovimiento.Rows(0).Item("Fec_Enc")))
                .cboMes.Text = UCase(MonthName(Month(dtbMovimiento.Rows(0).Item("Fec_Enc")), False))
                .txtAño.Text = Year(CDate(dtbMovimiento.Rows(0).Item("Fec_Enc")))
                .txtDes.Text = Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value
                .txtNumDocumento.Text = Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("num_doc").Value
                .txtObs.Text = Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value
                .txtVlrDoc.Text = Format(dtbMovimiento.Rows(0).Item("Vlr_Doc"), "N2")
                Dim i As Integer = 0
                ' Rows are added and then addressed by index i, so the copies land correctly only
                ' when the registration grid starts with no rows.
                For i = 0 To Me.dgv.RowCount - 1
                    .dgv.Rows.Add()
                    With .dgv.Rows(i)
                        .Cells("Codigo").Value = Me.dgv.Rows(i).Cells("codigo").Value
                        .Cells("debito").Value = Me.dgv.Rows(i).Cells("debito").Value
                        .Cells("credito").Value = Me.dgv.Rows(i).Cells("credito").Value
                        .Cells("cuenta").Value = Me.dgv.Rows(i).Cells("cuenta").Value
                        .Cells("codigoniif").Value = Me.dgv.Rows(i).Cells("codigoniif").Value
                        .Cells("cuentaniif").Value = Me.dgv.Rows(i).Cells("cuentaniif").Value
                        .Cells("nit").Value = Me.dgv.Rows(i).Cells("nit").Value
                        .Cells("tercero").Value = Me.dgv.Rows(i).Cells("tercero").Value
                        .Cells("cod_costo").Value = Me.dgv.Rows(i).Cells("cod_costo").Value
                        .Cells("item").Value = Me.dgv.Rows(i).Cells("item").Value
                        .Cells("ide_detalle").Value = Str(Me.dgv.Rows(i).Cells("ide_detalle").Value)
                        .Cells("codigo_tercero").Value = Me.dgv.Rows(i).Cells("codigo_tercero").Value
                    End With

                    ' Running totals start from the labels' current text. For example, lines of
                    ' 100/0 and 0/100 give debit 100.00, credit 100.00 and difference 0.00.
                    .lblDeb.Text = Format(f_Val(.lblDeb.Text) + Me.dgv.Rows(i).Cells("debito").Value, "N2")
                    .lblCre.Text = Format(f_Val(.lblCre.Text) + f_Val(Me.dgv.Rows(i).Cells("credito").Value), "N2")
                    .lblDif.Text = Format((f_Val(.lblDif.Text) + f_Val(Me.dgv.Rows(i).Cells("debito").Value)) - f_Val(Me.dgv.Rows(i).Cells("credito").Value), "N2")
                Next
                ' The voucher number is locked while editing, and the global dIdEncabezado carries
                ' the header id to the registration form.
                .txtNro.Enabled = False
                dIdEncabezado = dtbMovimiento.Rows(0).Item("Id_Enc")
                .Tag = Me.Tag
                .g_strText = Me.Text

                .btnQuitar.Enabled = False
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Call BuscarComprobante()
                End If

            End With

            ' After the dialog closes, losing select permission disposes the form rather than
            ' closing it.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
                Me.Dispose()
            End If
        End If
L0:
        If f_blnError() Then
        End If
    End Sub
    ''' <summary>
    ''' Toggles the search panel, syncs the Buscar button's check mark, reapplies the layout through
    ''' frm_Resize and puts focus in the number box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        Me.grp.Visible = Not Me.grp.Visible
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = Me.grp.Visible
        Call frm_Resize(Me, New System.EventArgs)
        Me.txtNoComprobante.Focus()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides the shared strip and clears strCadena so the next form titled from it starts empty.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
        On Error Resume Next
        strCadena = ""
    End Sub
#End Region
    ''' <summary>
    ''' Closes the MDI parent mdiContabilidad, which also takes down this child form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiContabilidad.Close()
    End Sub

    ''' <summary>
    ''' Also wired to rbtBuscar_1, alongside rbt_CheckedChanged, so the enabled state of the boxes
    ''' follows the selected search mode.
    ''' </summary>
    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged

        ActivarObjetos()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub


    ''' <summary>
    ''' Clears both detail grids on every row change. Details load only when the row's first cell
    ''' has a value, so an empty row shows nothing.
    ''' </summary>
    Private Sub dgvMovimiento_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        Me.m_intRow = e.RowIndex
        Me.dgv.RowCount = 0
        Me.dgv1.RowCount = 0
        If Me.dgvMovimiento.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
            Call LlenarGrillasDetalles(e.RowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Reads the detail lines of the header at intIndice, ordered by account code, into dgv, and
    ''' keeps one totals row in dgv1: debit total, credit total, difference. lblT gets vlr_doc in
    ''' words, built from the monedapais and monedapais1 currency names.
    ''' </summary>
    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        'Variables
        Dim dtbTemporal As DataTable
        Dim intRow As Integer

        'Buscar Detalle
        dtbTemporal = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle WHERE ID_ENC=" & Me.dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;", g_strConexion)

        With Me.dgv
            .RowCount = 0
        End With
        ' Callers clear dgv1 first, so this added row is row 0 and the only one; every total below
        ' is written into it.
        With Me.dgv1
            .Rows.Add()
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
        End With

        Me.lblT.Text = UCase(f_strNumeroPalabra(Str(Me.dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1, 0))
        If dtbTemporal.Rows.Count > 0 Then
            For intRow = 0 To dtbTemporal.Rows.Count - 1
                Me.dgv.Rows.Add()
                With Me.dgv.Rows(Me.dgv.RowCount - 1)
                    .Cells("codigo").Value = dtbTemporal.Rows(intRow).Item("cod_cue")
                    ' Debit and credit are stored as N2-formatted text, and the totals convert
                    ' them back with f_Val.
                    .Cells("debito").Value = Format(dtbTemporal.Rows(intRow).Item("deb_det"), "N2")
                    .Cells("credito").Value = Format(dtbTemporal.Rows(intRow).Item("cre_det"), "N2")
                    .Cells("cuenta").Value = dtbTemporal.Rows(intRow).Item("nom_cue")
                    .Cells("codigoniif").Value = dtbTemporal.Rows(intRow).Item("cod_cue_niif")
                    .Cells("cuentaniif").Value = dtbTemporal.Rows(intRow).Item("nom_cue_niif")
                    .Cells("nit").Value = dtbTemporal.Rows(intRow).Item("nit_ter")
                    .Cells("tercero").Value = dtbTemporal.Rows(intRow).Item("nom_ter")
                    .Cells("cod_costo").Value = dtbTemporal.Rows(intRow).Item("cod_centro_costo")
                    .Cells("item").Value = dtbTemporal.Rows(intRow).Item("item")
                    ' These hidden columns carry the header id, number and movement code that
                    ' tsmEliminar_Click uses to find related records.
                    .Cells("ide_Detalle").Value = dtbTemporal.Rows(intRow).Item("ide_det")
                    .Cells("codigo_tercero").Value = dtbTemporal.Rows(intRow).Item("cod_ter")
                    .Cells("id_encabezado").Value = dtbTemporal.Rows(intRow).Item("id_enc")
                    .Cells("num_enc1").Value = dtbTemporal.Rows(intRow).Item("num_enc")
                    .Cells("cod_tmc1").Value = dtbTemporal.Rows(intRow).Item("cod_tmc")
                End With
                ' For example, lines of 150/0 then 0/150 leave dgv1 with 150.00, 150.00 and 0.00.
                Me.dgv1.Rows(0).Cells(0).Value = Format(f_Val(Me.dgv1.Rows(0).Cells(0).Value) + f_Val(Me.dgv.Rows(Me.dgv.RowCount - 1).Cells("debito").Value), "N2")
                Me.dgv1.Rows(0).Cells(1).Value = Format(f_Val(Me.dgv1.Rows(0).Cells(1).Value) + f_Val(Me.dgv.Rows(Me.dgv.RowCount - 1).Cells("credito").Value), "N2")
                ' The difference is recomputed from the two running totals on each pass, not
                ' accumulated on its own.
                Me.dgv1.Rows(0).Cells(2).Value = Format(f_Val(Me.dgv1.Rows(0).Cells(0).Value) - f_Val(Me.dgv1.Rows(0).Cells(1).Value), "N2")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Needs insert permission. g_blnEditando False and Me.Tag tell the registration form it is
    ''' creating a voucher of this movement code; on OK the list is searched again.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not f_ActBarraGeneral(f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoInsert Then
            Exit Sub
        Else
            g_blnEditando = False
            With frmMovimientoContabilidadFacturaRegistro
                .Tag = Me.Tag
                .g_strText = Me.Text
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Call BuscarComprobante()
                End If

            End With
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs select permission. ImprimirComprobante fills the staging table first; if it did not
    ''' commit, the method restores the cursor and stops before any report loads.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
            Exit Sub
        End If

        On Error GoTo L0
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"
            Call ImprimirComprobante()
            If Not m_blnImpreso Then
                Cursor.Current = Cursors.Arrow
                Exit Sub
            End If
            With .g_Reporte
                ' The report file is loaded from the Reportes folder beside the executable, and
                ' its data source is the whole staging table that ImprimirComprobante just filled.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' Each formula value is written as a single-quoted literal with its embedded
                ' single quotes doubled.
                .DataDefinition.FormulaFields.Item("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields.Item("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"
                .SetDataSource(f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
            End With

            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:
        If f_blnError() Then
        End If
    End Sub
    ''' <summary>
    ''' In one transaction it empties the shared staging table, copies the current voucher's header
    ''' and detail rows from the detail view, and writes the amount in words to every staged row. It
    ''' then commits and sets m_blnImpreso; on error it rolls back and the flag stays False.
    ''' </summary>
    Private Sub ImprimirComprobante()
        On Error GoTo L0
        m_blnImpreso = False
        g_Tran = cn.BeginTransaction

        Call f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)
        Call f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ID_ENC=" & Me.dgvMovimiento.Item("id_enc", Me.dgvMovimiento.CurrentRow.Index).Value & ";", cn, g_Tran)

        ' Recomputes lblT from the current row, so the printed amount in words matches the voucher
        ' being printed.
        Me.lblT.Text = UCase(f_strNumeroPalabra(Str(Me.dgvMovimiento.Item("vlr_doc", Me.dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1, 0))

        Call f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & SqlTexto(Me.lblT.Text) & "';", cn, g_Tran)

        g_Tran.Commit()
        m_blnImpreso = True
L0:
        If f_blnError() Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Deletion works from the current line of dgv. Movement code "FCO" selects the acreedor tables
    ''' and any other code the cartera tables. A linked record with a non-zero vlr_abono blocks the
    ''' delete with a message and a rollback. Otherwise it removes the accounting detail, the linked
    ''' detail and header, and the accounting header in one transaction, then commits and searches
    ''' again.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim strIdEncabezado As String
        Dim dblAbono As Double
        Dim dtbCartera As DataTable
        Dim dtbDetalle As DataTable
        Dim strTipoMovimiento As String
        ' This first check also passes the detail grid dgv to f_Permiso.
        If Not f_ActBarraGeneral(f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento, Me.dgv), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoDelete Then
            Exit Sub
        End If
        On Error GoTo L0
        If Me.dgvMovimiento.RowCount = 0 Then
            Exit Sub
        End If
        If Not f_ActBarraGeneral(f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoDelete Then
            Exit Sub
        End If
        If Not f_dblPeriodoCerrado(Me.dgvMovimiento.Item("fec_enc", Me.dgvMovimiento.CurrentRow.Index).Value, 0) Then
            Exit Sub
        End If
        If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        g_Tran = cn.BeginTransaction
        If Me.dgvMovimiento.RowCount = 0 Then
            Exit Sub
        End If
        ' With no detail lines there is no current dgv row to read the movement code from, so the
        ' transaction is rolled back.
        If Me.dgv.RowCount = 0 Then
            Call DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
        With Me.dgv
            If Me.dgvMovimiento.RowCount = 0 Then
                Exit Sub
            End If
            strTipoMovimiento = Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("cod_tmc1").Value
            If strTipoMovimiento = "FCO" Then
                dtbCartera = f_dtDataTable("SELECT * FROM VIEW_CON_ACREEDOR_ENCABEZADO_DETALLE WHERE num_encabezado ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND " & "cod_tmc ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
            Else
                dtbCartera = f_dtDataTable("SELECT * FROM VIEW_CON_CARTERA_ENCABEZADO_DETALLE WHERE num_encabezado ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND " & "cod_tmc ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
            End If
            ' When no linked record exists, dblAbono keeps its default 0, so deletion goes ahead
            ' and only the accounting tables are touched.
            If dtbCartera.Rows.Count <> 0 Then
                strIdEncabezado = dtbCartera.Rows(0).Item("ide_encabezado")
                dblAbono = dtbCartera.Rows(0).Item("vlr_abono")
            End If
            dtbDetalle = f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE num_enc ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND cod_tmc ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", g_strConexion)
        End With
        ' Zero means no payment is recorded against the linked record, so every related row can
        ' go.
        If dblAbono = 0 Then
            With Me.dgv
                ' Children are deleted before their headers: accounting detail, then the linked
                ' detail, then the linked header and the accounting header.
                Call f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO WHERE Id_enc =" & Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("id_encabezado").Value & ";", cn, g_Tran)
                If dtbCartera.Rows.Count <> 0 Then
                    If strTipoMovimiento = "FCO" Then
                        Call f_intSQL("DELETE FROM CON_acreedor_detalle WHERE ide_encabezado =' " & SqlTexto(strIdEncabezado) & "' ", cn, g_Tran)
                    Else
                        Call f_intSQL("DELETE FROM CON_CARTERA_DETALLE WHERE ide_encabezado =' " & SqlTexto(strIdEncabezado) & "' ", cn, g_Tran)
                    End If
                End If
                With Me.dgvMovimiento
                    If strTipoMovimiento = "FCO" Then
                        Call f_intSQL("DELETE FROM CON_acreedor_encabezado WHERE num_encabezado ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND " & "cod_tipo_movimiento ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", cn, g_Tran)
                        Call f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE Id_enc =" & Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)
                    Else
                        Call f_intSQL("DELETE FROM CON_CARTERA_ENCABEZADO WHERE num_encabezado ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("num_enc1").Value) & "' AND " & "cod_tipo_movimiento ='" & SqlTexto(Me.dgv.Rows(Me.dgv.CurrentRow.Index).Cells("cod_tmc1").Value) & "'", cn, g_Tran)
                        Call f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO WHERE Id_enc =" & Me.dgvMovimiento.Rows(Me.dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & ";", cn, g_Tran)
                    End If
                End With
            End With
        Else
            If strTipoMovimiento = "FCO" Then
                ' The message names the voucher that holds the payment, as tip_movimiento -->
                ' num_movimiento of the linked record.
                MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf & "porque hace parte de un Comprobante de Cuentas por Pagar y " & vbCrLf & "sobre ella ya se realizarón abonos. " & vbCrLf & vbCrLf & "El Comprobante que afecta es:  " & dtbCartera.Rows(0).Item("tip_movimiento") & " --> " & dtbCartera.Rows(0).Item("num_movimiento"), MsgBoxStyle.Information, g_strApp)
                Call DeshacerTransaccion(g_Tran)
                Exit Sub
            Else
                MsgBox("La Cuenta seleccionada de este comprobante no puede ser eliminada " & vbCrLf & "porque hace parte de un Comprobante de Cuentas por Cobrar y " & vbCrLf & "sobre ella ya se realizarón abonos. " & vbCrLf & vbCrLf & "El Comprobante que afecta es:  " & dtbCartera.Rows(0).Item("tip_movimiento") & " --> " & dtbCartera.Rows(0).Item("num_movimiento"), MsgBoxStyle.Information, g_strApp)
                Call DeshacerTransaccion(g_Tran)
                Exit Sub
            End If
        End If
        ' Commits, then reruns the search, which also clears the detail grids.
        g_Tran.Commit()
        Call btnBuscar_Click(btnBuscar, New System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, Me.dgvMovimiento), ts, Me.tsmRegistro, Me.dgvMovimiento).PermisoSelect Then
            Exit Sub
        End If
L0:
        ' Any runtime error since the transaction began lands here, and the transaction is rolled
        ' back.
        If f_blnError() Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Turns any value into SQL text content. Convert.ToString gives an empty string for Nothing or
    ''' DBNull, and single quotes are doubled, e.g. it's becomes it''s.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    Private Sub dgvMovimiento_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.CellContentClick

    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Private Sub txtNoComprobante_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoComprobante.TextChanged

    End Sub

    ''' <summary>
    ''' Handler wired by the designer with an empty body, so clicks on detail-grid content do
    ''' nothing here.
    ''' </summary>
    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
