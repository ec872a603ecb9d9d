' Lists budget accounts from the PRESUPUESTO table in a grid and drives searching, adding,
' editing, deleting and printing them through other dialogs. A search reads the radio buttons and
' text boxes, fills the grid, and refreshes which buttons are enabled. Each time the form is
' activated it adds its own buttons to the shared toolbar mdlVariable.ts, and it disposes them
' when deactivated. The select permission is checked again after most actions through f_Permiso
' and f_ActBarraGeneral, and the form closes or disposes itself when that permission is denied.
' m_intRow, set on row entry, is the grid row that modify and delete work on, and the shared tsb
' field is how Resize knows whether the search panel is open.
Imports SySObjects.SyS
Imports SySFunctions.SyS
Imports System.Data.SqlClient
Imports contabilidad.clsPermiso
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class frmPresupuesto

    Friend g_blnMovimientoTercero As Boolean
    ''' <summary>
    ''' Index of the grid row last entered, set by dgvPlanContable_RowEnter; tsmModificar_Click and
    ''' tsmEliminar_Click read the account code from this row.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Stays False until the Shown handler finishes, so Activated skips its permission check on
    ''' first display, where Shown runs the same check itself.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Last search query, with ORDER BY Cod_Cue appended, built by BuscarMovimientos.
    ''' </summary>
    Dim m_strSQL As String

    ''' <summary>
    ''' Enables view-movements and balances, on both the menu and the toolbar, only when the grid
    ''' has rows. Resume Next matters because ts.Items("name") returns Nothing while the toolbar
    ''' buttons do not exist, and setting Enabled on Nothing raises an error.
    ''' </summary>
    Private Sub BotonVerMovimientosEnabled() 'Msj
        On Error Resume Next
        tsmVerMovimientos.Enabled = dgvPlanContable.RowCount > 0
        ts.Items("tsbVerMovimientos").Enabled = dgvPlanContable.RowCount > 0
        tsmSaldos.Enabled = dgvPlanContable.RowCount > 0
        ts.Items("tsbSaldos").Enabled = dgvPlanContable.RowCount > 0
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Sets blnImpContabilidadAuxiliar on the frmRangos default instance before ShowDialog, so the
    ''' flag is already set when that dialog opens.
    ''' </summary>
    Private Sub ImprimirAuxiliar()

        With frmRangos
            .blnImpContabilidadAuxiliar = True
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Prints the current year's budget with Con_presupuesto.rpt, but only if the select permission
    ''' check passes; otherwise it returns without printing.
    ''' </summary>
    Private Sub ImprimirPlanCuentas()

        Dim strSQL As String = ""

        Dim Permisos As clsPermiso
        Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
            Exit Sub
        End If

        Try
            Dim frm As frmReporteNet = frmReporteNet
            frm.Text = "Presupuesto"

            Dim rdReporte As ReportDocument
            rdReporte = frm.g_Reporte
            ' The report path is relative to the executable's folder; a missing or unreadable file
            ' raises an error that the Catch block hands to f_blnError.
            rdReporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_presupuesto.rpt", OpenReportMethod.OpenReportByDefault)
            ' The text is wrapped in single quotes so the Crystal formula receives a string
            ' literal rather than an expression.
            rdReporte.DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(mdlVariable.g_strNombreEntidad) & "'"
            rdReporte.DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(mdlVariable.g_strInformacion) & "'"

            ' The year is compared as a quoted value, and rows are sorted by account name.
            strSQL = "SELECT * FROM presupuesto WHERE Anno_pre = '" & mdlVariable.g_intAñoActual & "' ORDER BY NOM_CUE"

            rdReporte.SetDataSource(f_dtDataTable(strSQL, g_strConexion))
            ' This only drops the local reference; frm.g_Reporte still holds the loaded document
            ' that the viewer shows.
            rdReporte = Nothing

            ' Restores the normal cursor before the modal viewer blocks this method.
            Windows.Forms.Cursor.Current = Cursors.Arrow
            frm.ShowDialog()

            frm = Nothing
        Catch ex As Exception
            Dim strEvento As String = ""
            f_blnError(strEvento)
        End Try

    End Sub

    Private Sub frmPresupuesto_Deactivate(ByVal sender As Object _
        , ByVal e As System.EventArgs) _
        Handles MyBase.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmpresupuesto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        mdlVariable.ts.Visible = True 'último form que se active su barra de botones se hará visible
        VisibleMenu(True)
        If m_blnMostrado = True Then

            Dim Permisos As clsPermiso
            Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
            If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
                Me.Close()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Resume Next covers only the image lookup, so a missing image does not stop loading; GoTo 0
    ''' then restores normal error handling.
    ''' </summary>
    Private Sub frmpresupuesto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        btnBuscar.Image = frmImg.img.Images("Buscar")

        On Error GoTo 0

        With dgvPlanContable
            ' With automatic columns off, the grid shows only the designer's columns, filled
            ' through their DataPropertyName, even though searches select every field.
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' Visible=True appends this form's buttons to the shared toolbar in a fixed order, each wired
    ''' to the same handler as its menu item; False disposes them by name, which removes them from
    ''' ts. The names here and in the Else branch must match, or buttons pile up across activations.
    ''' Resume Next lets a lookup that returns Nothing be skipped.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then

                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items().Add(tsbSep)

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
                .Items().Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' The button starts checked if the search panel is already open, so the panel
                ' state carries over when the form is activated again.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items().Add(tsbSep)

                ' The split button's main area runs the auxiliary print, and its dropdown item
                ' runs the budget print.
                tsbImprimir = New ToolStripSplitButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = frmImg.img.Images("imprimir")
                AddHandler tsbImprimir.ButtonClick, AddressOf tsmImprimir_Click
                .Items.Add(tsbImprimir)

                tsmImprimir.Image = frmImg.img.Images("imprimir")

                ' Because tsmPlanCuenta is declared WithEvents, assigning a new item here attaches
                ' tsmPlanCuenta_Click through its Handles clause, with no AddHandler needed.
                tsmPlanCuenta = New ToolStripMenuItem
                tsmPlanCuenta.Name = "tsmPlanCuenta"
                tsmPlanCuenta.Text = "Presupuesto..."
                tsbImprimir.DropDownItems.Add(tsmPlanCuenta)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items().Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbVerMovimientos"
                tsb.Text = "Ver movimiento"
                tsb.Image = frmImg.img.Images("buscar")
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmVerMovimientos_Click
                .Items.Add(tsb)

                tsb = New ToolStripButton
                tsb.Name = "tsbSaldos"
                tsb.Text = "Saldos"
                tsb.Image = mdiContabilidad.img.Images("dinero")
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmSaldos_Click
                .Items.Add(tsb)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items().Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb on the search button, because Resize and tsmBuscar_Click treat its
                ' Checked state as whether the search panel is open.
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
                .Items("tsbVerMovimientos").Dispose()
                .Items("tsbSaldos").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            ' Runs on both branches, so the exit item's image is set whether buttons were added or
            ' removed.
            tsmSalir.Image = frmImg.img.Images("salir")

        End With
    End Sub

    ''' <summary>
    ''' Centres the search group at the top and hides it. If the search button is checked, it shows
    ''' the group again and puts the grid below it with a 4-pixel gap. Example: a client area of
    ''' 800x600 with a group 300 wide and 100 high puts the group at Left 250, and the grid at Top
    ''' 104 with height 496.
    ''' </summary>
    Private Sub frmpresupuesto_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next

        'Parametros del groupbox de cada form
        With grp
            .Top = 0
            .Left = CInt(Me.ClientRectangle.Width / 2 - .Width / 2)
            .Visible = False
        End With
        If tsb.Checked = False Then
            With dgvPlanContable
                .SetBounds(0, 0, Me.ClientRectangle.Width _
                 , Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvPlanContable
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width _
                 , Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

    Friend Sub BuscarMovimientos()
        Dim strSQL As String

        strSQL = "SELECT * FROM PRESUPUESTO "

        If rbtBuscar_0.Checked = True Then
            strSQL = strSQL & "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' AND Anno_pre ='" & mdlVariable.g_intAñoActual & "'"
        ElseIf rbtBuscar_1.Checked = True Then
            strSQL = strSQL & "WHERE Nom_Cue  LIKE  '%" & Replace(txtCuenta.Text, "'", "''") & "%' AND Anno_pre ='" & mdlVariable.g_intAñoActual & "'"
        ElseIf rbtBuscar_2.Checked = True Then
            strSQL = strSQL & "WHERE Cod_Ter LIKE @p0 AND Anno_pre = @p1"
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        m_strSQL = strSQL

        m_strSQL += " ORDER BY Cod_Cue"
        With Me.dgvPlanContable
            ' DataMember must match the table name "t" filled here, or the grid shows nothing. The
            ' third-party search takes its code and year as @p0 and @p1.
            Dim Adaptador As New SqlDataAdapter(m_strSQL, cn), Ds As New DataSet
            Adaptador.SelectCommand.Parameters.AddWithValue("@p0", txtCodTercero.Text & "%")
            Adaptador.SelectCommand.Parameters.AddWithValue("@p1", mdlVariable.g_intAñoActual)
            ' Fill opens the shared connection cn if it is closed and leaves it as it found it.
            Adaptador.Fill(Ds, "t")
            .DataSource = Ds
            .DataMember = "t"
        End With
        Windows.Forms.Cursor.Current = Cursors.Arrow

        Dim strEvento As String = ""
        f_blnError(strEvento)

    End Sub

    ''' <summary>
    ''' Any error in the search or the permission check jumps to SinDatos. The normal path also
    ''' reaches that label, so f_blnError runs either way. Buttons are enabled after the search so
    ''' they reflect the new row count.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo SinDatos

        BuscarMovimientos()
        BotonVerMovimientosEnabled()
        Dim Permisos As clsPermiso
        Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
            Me.Close()
        End If
SinDatos:
        Dim strEvento As String = ""
        f_blnError(strEvento)
    End Sub

    ''' <summary>
    ''' Passes each search box with its own radio button's Checked state to ActDes, pairing code
    ''' with rbtBuscar_0, name with rbtBuscar_1 and third party with rbtBuscar_2.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCuenta, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodTercero, rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' rbtBuscar_1 is also handled by rbtBuscar_1_CheckedChanged, so ActivarObjetos runs twice when
    ''' that radio button changes.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged, rbtBuscar_2.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Runs the first permission check. Me.Close does not leave the method, so the remaining lines
    ''' still run. m_blnMostrado is set last, so Activated checks permissions only from then on.
    ''' </summary>
    Private Sub frmpresupuesto_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Permisos As clsPermiso
        Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
            Me.Close()
        End If
        BotonVerMovimientosEnabled()
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Requires the insert permission, and clears the shared g_blnEditando flag before opening the
    ''' new-account dialog; tsmModificar_Click sets it to True. After the dialog the select
    ''' permission is checked again, and the form is disposed if it is denied. The grid is not
    ''' reloaded here.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim Permisos As clsPermiso
        Permisos = f_Permiso("Insertar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoInsert = False Then 'Verificar si tiene permiso de insert
            Exit Sub
        End If

        g_blnEditando = False

        frmNueCuentaPresupuesto.ShowDialog()

        Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' g_blnEditando is set before the permission check, so it stays True even when the update
    ''' permission is denied.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo SinDatos

        g_blnEditando = True

        Dim Permisos As clsPermiso
        Permisos = f_Permiso("actualizar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoUpdate = False Then 'Verificar si tiene permiso de actualizar
            Exit Sub
        End If

        Dim strSQL As String
        ' Reloads the selected account for the current year instead of using the grid's values. If
        ' no row comes back, Dt.Rows(0) raises an error that jumps to SinDatos.
        strSQL = "SELECT * FROM PRESUPUESTO WHERE cod_cue  = '" & TextoSQL(dgvPlanContable.Rows(m_intRow).Cells("cod_cue").Value) & "' AND " & "Anno_pre ='" & mdlVariable.g_intAñoActual & "' "

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim Dt As DataTable = f_dtDataTable(strSQL, g_strConexion)

        With frmModificaCuentapresupuesto
            .txtCodCue.Text = Dt.Rows(0)("Cod_Cue")
            .txtNombre.Text = Dt.Rows(0)("Nom_Cue")
            .txtTercero.Text = Dt.Rows(0)("Nom_Cue")
            Call f_intEncontrarCombo(.cboMov, Dt.Rows(0)("Rec_Mov"))
            Call f_intEncontrarCombo(.cboNat, Dt.Rows(0)("Nat_Cue"))
            ' N2 gives two decimals with group separators, e.g. 1234.5 shows as 1,234.50 in an
            ' en-US culture.
            .txtDeb.Text = Format(Dt.Rows(0)("Deb_ini"), "N2")
            .txtCre.Text = Format(Dt.Rows(0)("Cre_ini"), "N2")
            .txtSaldo.Text = Format(Dt.Rows(0)("apr_ini"), "N2")
            Windows.Forms.Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

        Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
            Me.Dispose()
        End If
SinDatos:
        Dim strEvento As String = ""
        f_blnError(strEvento)
    End Sub

    ''' <summary>
    ''' Deletes the selected account only after these steps in order: a non-empty grid, the delete
    ''' permission, a confirmation defaulting to No, the sub-account and opening-balance checks, and
    ''' a check that no voucher uses it. The delete runs in a transaction and the grid row is
    ''' removed only after the commit.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo SinDatos
        Dim strSQL As String
        Dim Dt As DataTable

        If Me.dgvPlanContable.RowCount = 0 Then
            Exit Sub
        End If

        Dim Permisos As clsPermiso
        Permisos = f_Permiso("delete", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        ' The delete permission is requested, and the check reads PermisoDelete from the returned
        ' flags.
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoDelete = False Then 'Verificar si tiene permiso de eliminar
            Exit Sub
        End If

        If MsgBox("Desea eliminar el registro seleccionado?. ", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then
            Exit Sub
        End If
        'Si tiene hijos no la puede eliminar
        strSQL = "SELECT * FROM PRESUPUESTO WHERE cod_cue LIKE '" & TextoSQL(dgvPlanContable.Rows(m_intRow).Cells("Cod_Cue").Value) & "%' AND " & "anno_pre=" & mdlVariable.g_intAñoActual & ";"
        Dt = f_dtDataTable(strSQL, g_strConexion)

        If Dt.Rows.Count > 1 Then
            If Dt.Rows(0)("Rec_Mov") = "N" Then
                MsgBox("No se puede eliminar, posee subcuentas.", MsgBoxStyle.Information, My.Application.Info.ProductName)

                Exit Sub
            ElseIf (CDbl(f_Val(Dt.Rows(0)("apr_ini"))) > 0) Or (CDbl(f_Val(Dt.Rows(0)("Deb_ini"))) > 0) Or (CDbl(f_Val(Dt.Rows(0)("Cre_ini"))) > 0) Then
                MsgBox("No se puede eliminar, la cuenta tiene saldo inicial.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Exit Sub
            End If
        End If

        ' Uses the year stored in the grid row's anno_pre cell, matched against the year of each
        ' voucher's Fec_Enc.
        strSQL = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_pre ='" & TextoSQL(dgvPlanContable.Rows(m_intRow).Cells("Cod_Cue").Value) & "' AND " & "YEAR(Fec_Enc) ='" & TextoSQL(dgvPlanContable.Rows(m_intRow).Cells("anno_pre").Value) & "'"

        Dt = f_dtDataTable(strSQL, g_strConexion)

        If Dt.Rows.Count > 0 Then
            MsgBox("La cuenta no se puede eliminar por que ha sido usada en comprobantes.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Sub
        End If
        ' g_Tran is shared state; if an error reaches SinDatos and f_blnError returns True,
        ' DeshacerTransaccion receives this transaction.
        g_Tran = cn.BeginTransaction

        With dgvPlanContable
            f_intSQL("DELETE FROM PRESUPUESTO WHERE Cod_Cue ='" & TextoSQL(.Rows(m_intRow).Cells("Cod_cue").Value) & "' AND " & "Anno_pre=" & mdlVariable.g_intAñoActual & " ", cn, g_Tran)
        End With

        g_Tran.Commit()

        '-Elimina el grid
        Me.dgvPlanContable.Rows.RemoveAt(m_intRow)

        Permisos = f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvPlanContable)
        If f_ActBarraGeneral(Permisos, mdlVariable.ts, tsmRegistro, dgvPlanContable).PermisoSelect = False Then 'Verificar si tiene permiso de Seleccionar
            Me.Close()
            Exit Sub
        End If

SinDatos:
        Dim strEvento As String = ""
        If f_blnError(strEvento) = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' Point the shared tsb field back at the search button, whose Checked Resize reads.
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        ' Calls Resize directly so the grid moves at once when the panel is shown or hidden.
        frmpresupuesto_Resize(Me, New System.EventArgs())
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; VisibleMenu attaches it to the toolbar's close button with
    ''' AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmpresupuesto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Hides the shared toolbar when this form closes; the next form to activate makes it
        ' visible again.
        mdlVariable.ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        ' Closes the MDI parent window, which also closes its child forms.
        mdiContabilidad.Close()
    End Sub

    Private Sub rbtBuscar_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        ImprimirAuxiliar()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub tsmAuxiliares_Click(sender As Object, e As EventArgs) Handles tsmAuxiliares.Click
        ImprimirAuxiliar()
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to items created at run time, as VisibleMenu does for
    ''' tsbImprimir and tsmPlanCuenta.
    ''' </summary>
    Private WithEvents tsmAuxiliares As ToolStripMenuItem

    Private WithEvents tsbImprimir As System.Windows.Forms.ToolStripSplitButton
    ''' <summary>
    ''' Holds whichever toolbar button was last assigned; outside VisibleMenu it is expected to be
    ''' the search button.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsmPlanCuenta As ToolStripMenuItem
    Private Sub tsmPlanCuenta_Click(sender As Object, e As EventArgs) Handles tsmPlanCuenta.Click
        ImprimirPlanCuentas()
    End Sub

    ''' <summary>
    ''' Keeps m_intRow in step with the grid's current row, so modify and delete act on the row the
    ''' user last entered.
    ''' </summary>
    Private Sub dgvPlanContable_RowEnter(ByVal sender As Object _
        , ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles dgvPlanContable.RowEnter

        m_intRow = e.RowIndex
    End Sub

    Private Sub tsmVerMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmVerMovimientos.Click

        ' Sets the movement-view flag on the frmRangos default instance before showing it modally.
        frmRangos.blnVerMovimientoPresupuesto = True
        frmRangos.ShowDialog()

    End Sub

    Private Sub tsmSaldos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaldos.Click

        ' Shows the budget balances dialog modally.
        frmSaldosPresupuesto.ShowDialog()

    End Sub

    Private Sub MainMenu1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked

    End Sub

    Private Sub dgvPlanContable_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlanContable.CellContentClick

    End Sub

    Private Sub grp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp.Enter

    End Sub
End Class
