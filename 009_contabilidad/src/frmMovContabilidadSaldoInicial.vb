' Lists the initial-balance accounting vouchers stored in con_encabezado_movimiento_sal_ini and
' lets the user search, view, create, edit, delete and print them. A search fills dgvMovimiento
' with headers; entering a header row loads its detail lines into dgv and their debit, credit and
' difference totals into the one-row grid dgv1. Creating and editing open
' frmMovimientoContabilidadSaldoInicialRegistro, and editing copies the rows already loaded in dgv
' into that dialog. Deleting runs one transaction on cn and g_Tran. Printing first fills the
' staging table con_imprimir_movimiento and only then loads the Crystal report. After each action
' the select permission is checked again, and the form closes or disposes itself when it is no
' longer granted.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SySObjects.SqlFunciones
Imports System.Data
Imports SySObjects
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.Printer
Imports System.Drawing.Printing
Imports SySObjects.Variables
Imports System.Security.Policy


Public Class frmMovContabilidadSaldoInicial
    ''' <summary>
    ''' Index of the header row most recently entered; set in dgvMovimiento_RowEnter.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Becomes True at the end of frm_Shown, so frm_Activated checks permissions again only on
    ''' activations after the first show.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    ''' <summary>
    ''' Set by ImprimirComprobante, and True only after the staging rows are committed;
    ''' tsmImprimir_Click stops when it is False.
    ''' </summary>
    Dim m_blnImpreso As Boolean
    ''' <summary>
    ''' Reused while the toolbar buttons are built, then left pointing at the Buscar button;
    ''' frm_Resize reads its Checked state to lay out the search group.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Me.Deactivate
        ' The buttons are created on each activation and disposed here, so each activation adds a
        ' fresh set instead of stacking duplicates on ts.
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            ' The first activation is skipped because frm_Shown makes the same check; later
            ' activations close the form if select permission is no longer granted.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) _
    Handles MyBase.Load
        ' A missing image is ignored for this line only, and On Error GoTo 0 restores normal error
        ' handling before the grid setup.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("Buscar")
        On Error GoTo 0

        ' The hidden columns stay readable by code: id_enc keys the detail and delete queries, and
        ' vlr_doc feeds the amount in words.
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
        ' Capitalises only the first letter of strCadena; for example "SALDO INICIAL" becomes
        ' "Saldo inicial". frm_FormClosed clears strCadena.
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' In the hide branch, errors are skipped, so a button that was never created does not stop
        ' the remaining disposals.
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                ' Each toolbar button reuses the matching menu handler, so the toolbar and the
                ' menu behave the same.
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
                ' The Buscar button shows as checked while the search group grp is visible.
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
                ' Leaves tsb on the Buscar button, whose Checked state frm_Resize and
                ' tsmBuscar_Click rely on.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else
                ' Disposing removes each item from the strip; the names must match the ones given
                ' in the show branch.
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
            ' Runs in both branches, so the Salir menu item always has its image.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    Private Sub frm_Resize(ByVal sender As Object, ByVal e As EventArgs) _
    Handles MyBase.Resize
        ' Errors are skipped so a resize before tsb exists, that is before the first activation,
        ' does not interrupt layout.
        On Error Resume Next
        ' Centres the search group at the top; for example, a client width of 1000 and a group
        ' width of 400 give Left = 300. It is hidden here and shown again below only if Buscar is
        ' checked.
        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        ' With search off, tlp fills the whole client area. With search on, tlp starts 4 pixels
        ' below grp and loses grp.Height + 4 of height.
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
        ' Both server types use the same base query; any other server type leaves strSQL empty.
        Dim strSQL As String = ""
        If g_strTipoServidor = "SQL SERVER" Then
            strSQL = "SELECT * FROM con_encabezado_movimiento_sal_ini "
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
            strSQL = "SELECT * FROM con_encabezado_movimiento_sal_ini "
        End If
        ' The number search restricts to this screen's movement type (Me.Tag) and the current
        ' year, and matches the typed text as a prefix with quotes doubled. Typing "12" matches
        ' 12, 120 and 1234. Each server needs its own year-function syntax.
        If rbtBuscar_0.Checked Then
            If g_strTipoServidor = "SQL SERVER" Then
                strSQL &= "WHERE COD_TMC='" & Me.Tag & "' AND " & _
                                  "YEAR(FEC_ENC)=" & g_intAñoActual & " AND " & _
                                  "NUM_ENC LIKE '" & Replace(txtNoComprobante.Text, "'", "''") & "%'"
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                strSQL &= "WHERE COD_TMC='" & Me.Tag & "' AND " & _
                                   "extract (YEAR from FEC_ENC)=" & g_intAñoActual & " AND " & _
                                   "NUM_ENC LIKE '" & Replace(txtNoComprobante.Text, "'", "''") & "%'"
            End If

        ElseIf rbtBuscar_1.Checked Then
            ' Each date is checked before the query runs; an invalid one moves focus to its field
            ' and leaves the grid unchanged.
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
            ' The date search applies this screen's movement type and the inclusive date range,
            ' with both dates sent as yyyyMMdd text.
            strSQL &= " WHERE COD_TMC='" & Me.Tag & "' AND" & _
               " Fec_Enc BETWEEN '" & Format(CDate(mskFecha0.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFecha1.Text), "yyyyMMdd") & "'"

        End If

        ' Rebinding replaces the previous results; rows come sorted by voucher number.
        With Me.dgvMovimiento
            .DataSource = f_dsDataSet(strSQL & " ORDER BY Num_Enc", "t", cn, g_Tran)
            .DataMember = "t"
            .Refresh()
        End With

        ' Selects and scrolls to the last, highest-numbered voucher. Moving the current cell
        ' raises RowEnter, which loads that voucher's details.
        If dgvMovimiento.RowCount > 0 Then
            dgvMovimiento.FirstDisplayedScrollingRowIndex = dgvMovimiento.RowCount - 1
            dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Selected = True
            dgvMovimiento.CurrentCell = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1).Cells("num_enc")
        End If
    End Sub

    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnBuscar.Click
        On Error GoTo SubError
        ' Clears the detail grids first, so a search with no results does not leave stale lines or
        ' totals.
        dgv.RowCount = 0
        dgv1.RowCount = 0
        BuscarComprobante()

        ' Refreshes the toolbar state, then closes the form if select permission is gone.
        f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
        If f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
' The success path falls through into this label too, so f_blnError runs on every call, with an
' empty module name.
SubError:
        Dim strModulo As String = ""
        f_blnError(strModulo)
    End Sub

    ''' <summary>
    ''' Enables the number box only for number search and the two date boxes only for date search.
    ''' </summary>
    Private Sub ActivarObjetos()

        ActDes(txtNoComprobante, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")

        ActDes(mskFecha0, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFecha1, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' rbtBuscar_1 is also handled by rbtBuscar_1_CheckedChanged, so ActivarObjetos can run more than
    ''' once per toggle.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged, rbtBuscar_0.CheckedChanged

        ActivarObjetos()

    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Shown

        ' Checks select permission once when the form first appears, then maximises it and hands
        ' later checks to frm_Activated.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then Me.Close()

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Requires update permission. The header is read again by id_enc to get its date and Vlr_Doc,
    ''' while the number, description and notes come from the grid. Detail lines are copied from
    ''' dgv, so the current header's details must already be loaded there by RowEnter. When the
    ''' dialog returns OK, the list is searched again.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo SubError
        If Not f_Permiso("modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento).PermisoUpdate Then
            f_ActBarraGeneral(f_Permiso("Modificar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            Exit Sub
        End If
        ' These global flags tell the registration dialog it is editing an existing header.
        g_blnEditando = True
        g_blnGuardarEncabezado = True
        Dim dtbD As DataTable
        dtbD = f_dtDataTable("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE id_enc ='" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & "'", g_strConexion)
        With frmMovimientoContabilidadSaldoInicialRegistro
            .txtNro.Text = CStr(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("num_enc").Value)
            .txtFecha.Text = Format(CDate(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("fec_enc").Value), "dd/MM/yyyy")

            ' Splits the stored date into day, upper-case month name and year; 15 March gives
            ' "15", the upper-cased name of month 3, and the year.
            .txtDia.Text = CStr(DateAndTime.Day(CDate(dtbD.Rows(0)("Fec_Enc"))))
            .cboMes.Text = UCase(MonthName(DateAndTime.Month(CDate(dtbD.Rows(0)("Fec_Enc"))), False))
            .txtAño.Text = CStr(DateAndTime.Year(CDate(dtbD.Rows(0)("Fec_Enc"))))

            .txtDes.Text = CStr(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("des_enc").Value)
            .txtObs.Text = CStr(dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("obs_enc").Value)

            .txtVlrDoc.Text = Format(dtbD.Rows(0)("Vlr_Doc"), "N2")


            ' Rows are written at index intR, which matches each newly added row only when the
            ' dialog grid starts empty.
            For intR As Integer = 0 To dgv.RowCount - 1
                .dgv.Rows.Add()
                With .dgv.Rows(intR)
                    .Cells("Codigo").Value = dgv.Rows(intR).Cells("codigo").Value
                    .Cells("debito").Value = dgv.Rows(intR).Cells("debito").Value
                    .Cells("credito").Value = dgv.Rows(intR).Cells("credito").Value
                    .Cells("cuenta").Value = dgv.Rows(intR).Cells("cuenta").Value
                    .Cells("nit").Value = dgv.Rows(intR).Cells("nit").Value
                    .Cells("tercero").Value = dgv.Rows(intR).Cells("tercero").Value
                    .Cells("item").Value = dgv.Rows(intR).Cells("item").Value
                    ' Str adds a leading space before non-negative numbers, so the dialog receives
                    ' the detail id as text in that form.
                    .Cells("ide_detalle").Value = Str(dgv.Rows(intR).Cells("ide_detalle").Value)
                    .Cells("codigo_tercero").Value = dgv.Rows(intR).Cells("codigo_tercero").Value
                End With
                ' Builds running totals in the dialog labels; lines of 100/0 and 0/100 end as
                ' debit 100.00, credit 100.00 and difference 0.00.
                .lblDeb.Text = Format(f_Val(.lblDeb.Text) + dgv.Rows(intR).Cells("debito").Value, "N2")
                .lblCre.Text = Format(f_Val(.lblCre.Text) + f_Val(dgv.Rows(intR).Cells("credito").Value), "N2")
                .lblDif.Text = Format(f_Val(.lblDif.Text) + f_Val(dgv.Rows(intR).Cells("debito").Value) - f_Val(dgv.Rows(intR).Cells("credito").Value), "N2")
            Next intR
            .txtNro.Enabled = False
            ' The global dIdEncabezado carries the header id being edited to the dialog.
            dIdEncabezado = dtbD.Rows(0)("Id_Enc")
            .Tag = Me.Tag
            .g_strText = Me.Text

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                BuscarComprobante()
            End If

        End With
        ' After the dialog closes, permissions are checked again; if select is lost, the form is
        ' disposed instead of closed.
        f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
        If Not f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento).PermisoSelect Then
            Me.Dispose()
            Exit Sub
        End If
' As in btnBuscar_Click, the success path also reaches f_blnError.
SubError:
        Dim strModulo As String = ""
        f_blnError(strModulo)
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' Fetches the Buscar button again by name, then calls frm_Resize to apply the new layout.
        tsb = CType(ts.Items("tsbBuscar"), System.Windows.Forms.ToolStripButton)
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtNoComprobante.Focus()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) _
    Handles Me.FormClosed
        ' Hides the toolbar, disposes the form and clears strCadena, which frm_Load uses for the
        ' title.
        ts.Visible = False
        Dispose()
        On Error Resume Next
        strCadena = ""
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        ' Closes mdiContabilidad rather than just this form.
        mdiContabilidad.Close()
    End Sub

    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Public Sub New()
        '
        ' Required by the Windows Form Designer
        '
        InitializeComponent()

    End Sub

    Private Sub dgvMovimiento_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMovimiento.RowEnter
        ' Each row entry clears both detail grids; a row whose first cell is Nothing loads
        ' nothing.
        m_intRow = e.RowIndex

        dgv.RowCount = 0
        dgv1.RowCount = 0
        If dgvMovimiento.Rows(e.RowIndex).Cells(0).Value Is Nothing Then
            Exit Sub
        End If
        LlenarGrillasDetalles(e.RowIndex)
    End Sub

    Private Sub LlenarGrillasDetalles(ByVal intIndice As Integer)
        Dim dtbD As DataTable
        ' Detail lines come from the view for this header, ordered by account code. The totals row
        ' in dgv1 starts at 0.00.
        dtbD = f_dtDataTable("SELECT * FROM view_con_encabezado_detalle_sal_ini WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", intIndice).Value & " ORDER BY COD_CUE;", g_strConexion)
        dgv.RowCount = 0
        With dgv1
            .Rows.Add()
            .Rows(0).Cells(0).Value = "0.00"
            .Rows(0).Cells(1).Value = "0.00"
            .Rows(0).Cells(2).Value = "0.00"
        End With

        ' Writes the header's vlr_doc in words, using the two currency names, into lblT.
        lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", intIndice).Value), " " & monedapais, monedapais1, 0))
        If dtbD.Rows.Count > 0 Then
            For intReg As Integer = 0 To dtbD.Rows.Count - 1
                dgv.Rows.Add()
                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("codigo").Value = dtbD.Rows(intReg).Item("cod_cue")
                    .Cells("debito").Value = Format(dtbD.Rows(intReg).Item("deb_det"), "N2")
                    .Cells("credito").Value = Format(dtbD.Rows(intReg).Item("cre_det"), "N2")
                    .Cells("cuenta").Value = dtbD.Rows(intReg).Item("nom_cue")
                    .Cells("nit").Value = dtbD.Rows(intReg).Item("nit_ter")
                    .Cells("tercero").Value = dtbD.Rows(intReg).Item("nom_ter")
                    .Cells("item").Value = dtbD.Rows(intReg).Item("item")
                    .Cells("ide_Detalle").Value = dtbD.Rows(intReg).Item("ide_det")
                    .Cells("codigo_tercero").Value = dtbD.Rows(intReg).Item("cod_ter")
                    .Cells("num_enc1").Value = dtbD.Rows(intReg).Item("num_enc")
                    .Cells("cod_tmc1").Value = dtbD.Rows(intReg).Item("cod_tmc")
                    .Cells("id_encabezado").Value = dtbD.Rows(intReg).Item("id_enc")
                    ' The totals keep a running debit sum, a running credit sum and their
                    ' difference. Lines of 500/0 and 0/200 end as 500.00, 200.00 and 300.00.
                    dgv1.Rows(0).Cells(0).Value = Format(f_Val(dgv1.Rows(0).Cells(0).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("debito").Value), "N2")
                    dgv1.Rows(0).Cells(1).Value = Format(f_Val(dgv1.Rows(0).Cells(1).Value) + f_Val(dgv.Rows(dgv.RowCount - 1).Cells("credito").Value), "N2")
                    dgv1.Rows(0).Cells(2).Value = Format(f_Val(dgv1.Rows(0).Cells(0).Value) - f_Val(dgv1.Rows(0).Cells(1).Value), "N2")


                End With
            Next intReg
        End If
    End Sub

    ''' <summary>
    ''' Requires insert permission. Only one initial-balance voucher may exist: any header with
    ''' cod_tmc 'SIN' blocks a new one, whatever this screen's Tag is.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim dtbD As DataTable
        If Not f_ActBarraGeneral(f_Permiso("Insertar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoInsert Then
            Exit Sub
        End If
        dtbD = f_dtDataTable("SELECT * FROM con_encabezado_movimiento_sal_ini WHERE cod_tmc ='SIN' ", g_strConexion)
        If dtbD.Rows.Count > 0 Then
            MsgBox("Ya existe el movimiento de saldo inicial, por lo tanto no se puede registrar más movimientos de este tipo. ", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        ' Opens the dialog in new mode with this screen's movement type and title, and searches
        ' again when it returns OK.
        g_blnEditando = False
        frmMovimientoContabilidadSaldoInicialRegistro.Tag = Me.Tag
        frmMovimientoContabilidadSaldoInicialRegistro.g_strText = Me.Text
        If frmMovimientoContabilidadSaldoInicialRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            BuscarComprobante()
        End If
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento).PermisoSelect Then Me.Dispose()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tsmImprimir.Click
        ' Printing requires select permission, checked before any error handler is set.
        f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
        If Not f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento).PermisoSelect Then Exit Sub
        On Error GoTo SubError
        ' The staging table is filled first; if that fails, the cursor is reset and no report is
        ' loaded.
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Listado de Terceros por Código"
            ImprimirComprobante()
            If Not m_blnImpreso Then Cursor.Current = Cursors.Arrow : Exit Sub
            With .g_Reporte
                ' Vouchers of type EGR use the payment template with signer formulas. The other
                ' types use the general movement template. Formula values are wrapped in single
                ' quotes with inner quotes doubled.
                If Me.Tag = "EGR" Then
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Egreso.rpt")
                    .DataDefinition.FormulaFields("Nombre_Gerente").Text = "'" & Replace(UCase(g_strNombreGerente), "'", "''") & "'"
                    .DataDefinition.FormulaFields("Cargo_Gerente").Text = "'" & Replace(UCase(g_strCargoGerente), "'", "''") & "'"
                    .DataDefinition.FormulaFields("Nombre_Tesorero").Text = "'" & Replace(UCase(g_strNombreTesorero), "'", "''") & "'"
                    .DataDefinition.FormulaFields("Cargo_Tesorero").Text = "'" & Replace(UCase(g_strCargoTesorero), "'", "''") & "'"
                Else
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt")
                End If
                .DataDefinition.FormulaFields("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"

                ' The report reads the staging rows that ImprimirComprobante has just committed.
                .SetDataSource(f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

' The success path, after the report dialog closes, also reaches f_blnError.
SubError:
        Dim strModulo As String = ""
        f_blnError(strModulo)
    End Sub

    ''' <summary>
    ''' In one transaction, clears the staging table, copies the current header's joined rows into
    ''' it and stores the amount in words. m_blnImpreso becomes True only after the commit; on error
    ''' the transaction is rolled back and the flag stays False.
    ''' </summary>
    Private Sub ImprimirComprobante()
        On Error GoTo SubError
        m_blnImpreso = False
        g_Tran = cn.BeginTransaction

        ' All staging rows are removed, so the table holds one voucher at a time.
        f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)

        f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO " & _
            "(ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, " & _
            "RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, " & _
            "NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " & _
            "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, " & _
            "RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, " & _
            "NIT_TER, NOM_TER, COD_TMC, NOM_TMC " & _
            "FROM VIEW_CON_ENCABEZADO_DETALLE_SAL_INI WHERE ID_ENC=" & dgvMovimiento.Item("id_enc", dgvMovimiento.CurrentRow.Index).Value & ";", _
                   cn, g_Tran)
        ' The amount in words is rebuilt from the current header and written to TOT_LET on every
        ' staging row.
        lblT.Text = UCase(f_strNumeroPalabra(Str(dgvMovimiento.Item("vlr_doc", dgvMovimiento.CurrentRow.Index).Value), " " & monedapais, monedapais1, 0))
        f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & lblT.Text & "';", cn, g_Tran)


        g_Tran.Commit()
        m_blnImpreso = True

' On success the code falls through here as well; the rollback runs only when f_blnError returns
' True.
SubError:
        Dim strModulo As String = ""
        If f_blnError(strModulo) Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Requires delete permission and a confirmation that defaults to No. Inside one transaction,
    ''' it zeroes the initial columns of contabilidad, deletes the voucher's detail lines, resets
    ''' linked cartera rows and deletes the header. It then commits and searches again.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEliminar.Click
        Dim dtbD As DataTable
        If Not f_Permiso("delete", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv).PermisoDelete Then
            f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento), ts, tsmRegistro, dgvMovimiento)
            Exit Sub
        End If
        On Error GoTo SubError
        If MsgBox("Desea eliminar el registro seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction
        ' This update has no WHERE clause, so it resets sal_0, deb_0 and cre_0 on every
        ' contabilidad row.
        f_intSQL("UPDATE contabilidad SET sal_0 = 0, deb_0 = 0, cre_0 = 0 ", cn, g_Tran)

        ' With no header or no detail lines there is nothing to delete, and the rollback also
        ' undoes the zeroing above.
        If dgvMovimiento.RowCount = 0 Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
        If dgv.RowCount = 0 Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
        With dgv

            ' The header id comes from the current detail row's id_encabezado, which
            ' LlenarGrillasDetalles fills with the id of the header being viewed.
            f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO_SAL_INI WHERE Id_enc ='" & _
                      dgv.Rows(dgv.CurrentRow.Index).Cells("id_encabezado").Value & "'", _
                     cn, g_Tran)

            ' This lookup runs on g_strConexion, outside the transaction. Matching cartera rows,
            ' found by voucher number and type, get their payment, type, number and description
            ' cleared.
            dtbD = f_dtDataTable("SELECT * FROM con_cartera_detalle WHERE num_movimiento =" & dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & _
                                 "tip_movimiento ='" & dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value & "'", g_strConexion)
            If dtbD.Rows.Count = 0 Then
            Else
                f_intSQL("UPDATE con_cartera_detalle SET vlr_abono = '0', tip_movimiento = '', num_movimiento ='', des_detalle ='' WHERE num_movimiento =" & dgv.Rows(dgv.CurrentRow.Index).Cells("num_enc1").Value & " AND " & _
                                    "tip_movimiento ='" & dgv.Rows(dgv.CurrentRow.Index).Cells("cod_tmc1").Value & "'", cn, g_Tran)
            End If
            With dgvMovimiento
                ' The header is deleted last, after its detail lines.
                f_intSQL("DELETE FROM CON_ENCABEZADO_MOVIMIENTO_SAL_INI WHERE Id_enc ='" & _
                        dgvMovimiento.Rows(dgvMovimiento.CurrentRow.Index).Cells("id_enc").Value & "'", _
                       cn, g_Tran)
            End With
        End With

        g_Tran.Commit()

        ' Searching again clears and reloads both grids after the deletion.
        btnBuscar_Click(btnBuscar, New EventArgs)

        f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv), ts, tsmRegistro, dgvMovimiento)
        If f_Permiso("Seleccionar", mdlVariable.MOVIMIENTO_CONTABLE, g_strConexion, dgvMovimiento, dgv).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
SubError:
        Dim strModulo As String = ""
        If f_blnError(strModulo) Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub

    Private Sub dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
