''' <summary>
''' Lets the user pick one of the two service-billing issue types marked afecta_contabilidad='S',
''' load the services linked to it, and give every listed row debit, credit, VAT and discount ledger
''' accounts, then save them in one transaction. The constructor fills the issue-type and group
''' combos, and choosing a group fills the subgroups. BuscarArticulo binds the grid and enables the
''' account inputs only when rows come back. Typing a code looks it up in Contabilidad for
''' g_intAñoProcesar and shows its name; btnAsignar copies codes and names to all rows, and Guardar
''' validates and updates each row by ide_registro. Toolbar buttons are added on each activation and
''' disposed on deactivation, and the select permission is checked again on activations after the
''' first Shown.
''' </summary>
Public Class frmServicioTipoEgresoContabilidad
    Private m_strTipoEgresoAfectaContabilidad As String
    ''' <summary>
    ''' Rebuilt from scratch by each BuscarArticulo call; it holds only the most recent search
    ''' query.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Index of the grid row most recently entered, kept current by dgvArticulo_RowEnter.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Stays False until Shown has run its own permission check, so Activated skips the check on
    ''' the first display and repeats it on every later activation.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Reused for each toolbar button VisibleMenu creates; clicks are wired with AddHandler, so
    ''' after activation this field refers only to the last button added, Cerrar.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Only the two service billing issue types with afecta_contabilidad='S' are offered, so
        ' every search and save on this form is confined to them.
        LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "afecta_contabilidad='S' and (nom_tipo_egreso='FACTURACION SERVICIOS CREDITO' OR nom_tipo_egreso='FACTURACION SERVICIOS CONTADO') ", "nom_tipo_egreso", cboTipoEgreso, g_strConexion, -1)
        ' Groups show as "code -> name" text while the code column is passed separately;
        ' cbogrupo_SelectedIndexChanged later reads that code from the selected item's itemdata.
        LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cbogrupo, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Save-time check: returns True only when the grid has rows and every row has a value in each
    ''' checked account column. On the first gap it shows a message, moves focus and exits, so the
    ''' function returns the Boolean default, False. An empty grid also returns False after its own
    ''' message.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        With dgvArticulo
            If .RowCount = 0 Then
                MsgBox("No exiten datos para guardar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Else
                ' Each column is scanned in its own loop, so the message names the first column in
                ' this order that has any empty row, not the first incomplete row. A cell that
                ' compares equal to Nothing, which in Visual Basic includes an empty string,
                ' counts as missing.
                For Fila = 0 To .RowCount - 1
                    If .Rows(Fila).Cells("debito_codigo").Value = Nothing Then
                        MsgBox("Debe asignar el código debito a cada servicio seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next Fila

                For Fila = 0 To .RowCount - 1
                    If .Rows(Fila).Cells("debito_cuenta").Value = Nothing Then
                        MsgBox("Debe asignar el código debito a cada servicio seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next Fila

                For Fila = 0 To .RowCount - 1
                    If .Rows(Fila).Cells("credito_codigo").Value = Nothing Then
                        MsgBox("Debe asignar el código crédito a cada servicio seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next Fila

                For Fila = 0 To .RowCount - 1
                    If .Rows(Fila).Cells("debito_cuenta").Value = Nothing Then
                        MsgBox("Debe asignar el código debito a cada servicio seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next Fila

                ' The discount checks send focus to the discount code box instead of the debit
                ' code box.
                For Fila = 0 To .RowCount - 1
                    If .Rows(Fila).Cells("descuento_codigo").Value = Nothing Then
                        MsgBox("Debe asignar el código descuento a cada servicio seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtcodigodescuento.Focus()
                        Exit Function
                    End If
                Next Fila

                For Fila = 0 To .RowCount - 1
                    If .Rows(Fila).Cells("descuento_cuenta").Value = Nothing Then
                        MsgBox("Debe asignar el código descuento a cada servicio seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtcodigodescuento.Focus()
                        Exit Function
                    End If
                Next Fila

                ' Reached only after every loop has passed every row.
                Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' Disposes the buttons that Activated adds, so the next activation starts without them and
    ''' Guardar and Cerrar are never present twice.
    ''' </summary>
    Private Sub frmServicioTipoEgresoContabilidad_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Runs on every activation: shows the toolbar and rebuilds its buttons. Once m_blnMostrado is
    ''' set, it also repeats the select permission check under "1307" and closes the form if the
    ''' check fails.
    ''' </summary>
    Public Sub frmServicioTipoEgresoContabilidad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado = True Then
            If f_Permiso("Seleccionar", "1307", g_strConexion).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes each search box to ActDes with its radio button's checked state, so the box for the
    ''' chosen search mode follows that choice.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtServicio, rbtArticulo.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Builds a query on the view from a prefix match on code or name, the selected issue type's
    ''' item data, an optional subgroup and con_devolutivo='S', then rebinds the grid. Example: in
    ''' code mode with txtCodigo "AB" and no subgroup, the clause is cod_articulo LIKE 'AB%' AND
    ''' cod_tipo_egreso='&lt;type code&gt;' and con_devolutivo='S'. If neither radio button is
    ''' checked, no WHERE is added and the whole view is loaded.
    ''' </summary>
    Public Sub BuscarArticulo()
        ' The issue type is required because its item data supplies cod_tipo_egreso in every WHERE
        ' clause below.
        If cboTipoEgreso.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso.", vbInformation, My.Application.Info.ProductName)
            cboTipoEgreso.Focus()
            Exit Sub
        End If
        m_strSQL = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad "
        ' Without a subgroup the filter leaves out cod_subgrupo; with one, the subgroup code taken
        ' from its itemdata is added as an exact match.
        If cboSubgrupo.Text = "" Then
            If rbtCodigo.Checked = True Then
                ' The text is matched only as a prefix, so an empty box gives LIKE '%' and returns
                ' every active service of the chosen type.
                m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & f_strTextoSQL(txtCodigo.Text) & "%'  AND cod_tipo_egreso='" & f_strTextoSQL(cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata) & "' and con_devolutivo='S'"
            ElseIf rbtArticulo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & f_strTextoSQL(txtServicio.Text) & "%' AND cod_tipo_egreso='" & f_strTextoSQL(cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata) & "'  and con_devolutivo='S'"
            End If
        Else
            If rbtCodigo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & f_strTextoSQL(txtCodigo.Text) & "%'  AND cod_tipo_egreso='" & f_strTextoSQL(cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata) & "' and cod_subgrupo='" & f_strTextoSQL(cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata) & "' and con_devolutivo='S'"
            ElseIf rbtArticulo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & f_strTextoSQL(txtServicio.Text) & "%' AND cod_tipo_egreso='" & f_strTextoSQL(cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata) & "' and cod_subgrupo='" & f_strTextoSQL(cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata) & "' and con_devolutivo='S'"
            End If
        End If
        ' The grid is unbound before RowCount is reset, because a DataGridView does not allow
        ' RowCount to be set while it has a data source.
        dgvArticulo.DataSource = Nothing

        dgvArticulo.Enabled = True
        dgvArticulo.RowCount = 0
        dgvArticulo.DataSource = f_dsDataSet(m_strSQL, "view_alm_articulo_orden_egreso_tipo_contabilidad", cn, Nothing)
        ' The DataMember names the table inside the returned data set. Because AutoGenerateColumns
        ' is off, only the designer columns whose data property names match are filled.
        dgvArticulo.DataMember = "view_alm_articulo_orden_egreso_tipo_contabilidad"

        ' Account inputs and Asignar are enabled only when the search returned rows, so codes
        ' can't be assigned to an empty grid. An empty result disables them again.
        If dgvArticulo.RowCount > 0 Then
            ActDes(txtCodigoDebito, True, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoCredito, True, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoiva, True, Nothing, "Vacio", "Vacio")
            ActDes(txtcodigodescuento, True, Nothing, "Vacio", "Vacio")

            btnSeleccionarCodigoDebito.Enabled = True
            btnSeleccionarCodigoCredito.Enabled = True
            btnSeleccionarCodigoiva.Enabled = True
            btnSeleccionarCodigodescuento.Enabled = True
            btnAsignar.Enabled = True
        Else
            ActDes(txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoCredito, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoiva, False, Nothing, "Vacio", "Vacio")
            ActDes(txtcodigodescuento, False, Nothing, "Vacio", "Vacio")

            btnSeleccionarCodigoDebito.Enabled = False
            btnSeleccionarCodigoCredito.Enabled = False
            btnSeleccionarCodigoiva.Enabled = False
            btnSeleccionarCodigodescuento.Enabled = False
            btnAsignar.Enabled = False
        End If

        f_blnError("")
    End Sub

    ''' <summary>
    ''' Both radio handlers call ActivarObjetos. The button losing its check also raises
    ''' CheckedChanged, so one switch refreshes the boxes twice, with the same result.
    ''' </summary>
    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub rbtArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtArticulo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub frmServicioTipoEgresoContabilidad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The images are loaded while errors are ignored, so a missing key in frmImg's image list
        ' leaves the button without an image instead of stopping Load.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images.Item("Buscar")
        btnAsignar.Image = frmImg.img.Images.Item("flecha_abajo")
        On Error GoTo 0

        With dgvArticulo
            ' Keeps the designer columns such as debito_codigo and ide_registro, which the rest of
            ' the form reads by name, instead of columns generated from the view.
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' True adds a Guardar button, a separator named tsbSep2 and a Cerrar button to ts. False
    ''' disposes toolbar items by name. Under On Error Resume Next, any name not on the toolbar
    ''' raises an error that is passed over, so the list can include buttons this form never adds.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                Me.tsb = New ToolStripButton
                With tsb
                    .Name = "tsbGuardar"
                    .Text = "Guardar"
                    .Image = frmImg.img.Images.Item("guardar")
                    ' The toolbar Guardar button goes through tsmGuardar_Click, the same save path
                    ' as the menu item, including its permission and data checks.
                    AddHandler .Click, AddressOf Me.tsmGuardar_Click
                    ts.Items.Add(Me.tsb)
                End With
                With tsmGuardar
                    .Image = frmImg.img.Images.Item("guardar")
                End With

                Me.tsbSep = New ToolStripSeparator
                With tsbSep
                    .Name = "tsbSep2"
                    ts.Items.Add(Me.tsbSep)
                End With

                Me.tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = frmImg.img.Images.Item("cerrar")
                    ' tsmCerrar_Click has no Handles clause; this AddHandler is what connects it.
                    AddHandler .Click, AddressOf Me.tsmCerrar_Click
                    ts.Items.Add(Me.tsb)
                End With
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' Disposing an item also removes it from the toolbar, so no separate Remove call
                ' is needed.
                ts.Items.Item("tsbNuevo").Dispose()
                ts.Items.Item("tsbSep1").Dispose()
                ts.Items.Item("tsbGuardar").Dispose()
                ts.Items.Item("tsbSep2").Dispose()
                ts.Items.Item("tsbModificar").Dispose()
                ts.Items.Item("tsbSep3").Dispose()
                ts.Items.Item("tsbBuscar").Dispose()
                ts.Items.Item("tsbSep4").Dispose()
                ts.Items.Item("tsbImprimir").Dispose()
                ts.Items.Item("tsbSep5").Dispose()
                ts.Items.Item("tsbInsertarFila").Dispose()
                ts.Items.Item("tsbEliminarFila").Dispose()
                ts.Items.Item("tsbInsertarFila").Dispose()
                ts.Items.Item("tsbSep6").Dispose()
                ts.Items.Item("tsbCerrar").Dispose()
            End If
            ' Runs in both branches, so the Salir menu image is set again on every activation and
            ' deactivation.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With

    End Sub

    Private Sub frmServicioTipoEgresoContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' First permission check, made once the form is on screen; Activated takes over the check
        ' from then on because m_blnMostrado is set below.
        If f_Permiso("Seleccionar", "1307", g_strConexion).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub dgvArticulo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulo.RowEnter
        ' Records the entered row index; RowEnter fires again each time the current row changes.
        m_intRow = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Any runtime error in BuscarArticulo jumps to L0. The success path also falls through to
        ' L0, so f_blnError("") runs on both paths.
        On Error GoTo L0

        BuscarArticulo()

L0:
        f_blnError("")
    End Sub

    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        ' Copies the eight code and name boxes into every grid row, overwriting whatever the view
        ' loaded, so all listed services get the same accounts.
        If Not f_blnDatosCorrectosAsignar() Then Exit Sub
        Dim Fila As Integer
        With dgvArticulo
            For Fila = 0 To .RowCount - 1
                .Rows(Fila).Cells("debito_codigo").Value = txtCodigoDebito.Text
                .Rows(Fila).Cells("debito_cuenta").Value = txtCuentaDebito.Text
                .Rows(Fila).Cells("credito_codigo").Value = txtCodigoCredito.Text
                .Rows(Fila).Cells("credito_cuenta").Value = txtCuentaCredito.Text
                .Rows(Fila).Cells("iva_codigo").Value = txtCodigoiva.Text
                .Rows(Fila).Cells("iva_cuenta").Value = txtCuentaiva.Text
                .Rows(Fila).Cells("descuento_codigo").Value = txtcodigodescuento.Text
                .Rows(Fila).Cells("descuento_cuenta").Value = txtcuentadescuento.Text
            Next Fila
        End With
        ' Clearing each code box also fires its TextChanged handler, which empties the matching
        ' name box.
        txtCodigoDebito.Text = ""
        txtCodigoCredito.Text = ""
        txtCodigoiva.Text = ""
        txtCuentaDebito.Text = ""
        txtCuentaCredito.Text = ""
        txtCuentaiva.Text = ""
        txtcuentadescuento.Text = ""
        txtcuentadescuento.Text = ""
    End Sub

    ''' <summary>
    ''' Target of the toolbar Cerrar button created in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters: update permission through f_ActBarraGeneral, then the row checks, then the
    ''' user's confirmation, and only then the transaction. Failing any step leaves the database
    ''' untouched.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        Dim Fila As Integer

        If Not f_ActBarraGeneral(f_Permiso("Actualizar", mdlVariable.SERVICIO, g_strConexion, dgvArticulo), ts, tsmRegistro, dgvArticulo).PermisoInsert Then Exit Sub
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?.", vbQuestion + vbYesNo, My.Application.Info.ProductName) = vbNo Then Exit Sub

        On Error GoTo L0
        ' Every row update below runs on this one transaction on cn, so all rows are committed
        ' together at the end.
        g_Tran = cn.BeginTransaction
        With dgvArticulo
            For Fila = 0 To .RowCount - 1
                ' Cell values pass through f_strTextoSQL, so an empty or DBNull cell is written as
                ' '' and a quote is doubled, for example D'ORO becomes D''ORO. The cost code and
                ' cost name are fixed constants for every row, and each statement targets a single
                ' row by ide_registro.
                f_intSQL("UPDATE alm_articulo_orden_egreso_tipo_contabilidad SET debito_codigo= '" & f_strTextoSQL(.Rows(Fila).Cells("debito_codigo").Value) & "', " _
                         & "debito_cuenta= '" & f_strTextoSQL(.Rows(Fila).Cells("debito_cuenta").Value) & "', " _
                         & "credito_codigo= '" & f_strTextoSQL(.Rows(Fila).Cells("credito_codigo").Value) & "', " _
                    & "credito_cuenta= '" & f_strTextoSQL(.Rows(Fila).Cells("credito_cuenta").Value) & "'," _
                    & "codigo_cuenta_iva= '" & f_strTextoSQL(.Rows(Fila).Cells("iva_codigo").Value) & "', " _
                    & "nombre_cuenta_iva= '" & f_strTextoSQL(.Rows(Fila).Cells("iva_cuenta").Value) & "', " _
                    & "codigo_cuenta_costo= '6', " _
                    & "nombre_cuenta_costo= 'NA', " _
                    & "codigo_cuenta_desc= '" & f_strTextoSQL(.Rows(Fila).Cells("descuento_codigo").Value) & "', " _
                    & "nombre_cuenta_desc= '" & f_strTextoSQL(.Rows(Fila).Cells("descuento_cuenta").Value) & "' " _
                    & "WHERE ide_registro= '" & f_strTextoSQL(.Rows(Fila).Cells("ide_registro").Value) & "'", cn, g_Tran)
            Next Fila
        End With

        ' Confirma los cambios
        g_Tran.Commit()

        ' After the commit the inputs, Asignar and the grid are disabled; the next successful
        ' search enables them again.
        ActDes(txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoCredito, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoiva, False, Nothing, "Vacio", "Vacio")
        ActDes(txtcodigodescuento, False, Nothing, "Vacio", "Vacio")

        btnSeleccionarCodigoDebito.Enabled = False
        btnSeleccionarCodigoCredito.Enabled = False
        btnSeleccionarCodigoiva.Enabled = False
        btnSeleccionarCodigodescuento.Enabled = False
        btnAsignar.Enabled = False

        dgvArticulo.Enabled = False

' Reached by the jump from On Error and by normal flow after the commit. DeshacerTransaccion is
' called on g_Tran only when f_blnError returns True.
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub frmServicioTipoEgresoContabilidad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the toolbar and disposes the form once it has closed.
        ts.Visible = False
        MyBase.Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmCerrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub txtCodigoDebito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoDebito.KeyPress
        ' Enter moves focus forward only when the lookup found a usable account; otherwise it goes
        ' to the picker button. The chain runs debit, credit, VAT, discount, then Asignar.
        If e.KeyChar = ChrW(13) Then
            If txtCuentaDebito.Text = "" Then
                btnSeleccionarCodigoDebito.Focus()
                Exit Sub
            End If
            txtCodigoCredito.Focus()
        End If
    End Sub

    Private Sub txtCodigoDebito_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebito.TextChanged
        ' The name is cleared first, so it never shows an account for an earlier code. The lookup
        ' runs on each keystroke: typing 1105 runs four queries, and a name appears only when a
        ' typed prefix is itself an existing code.
        txtCuentaDebito.Text = ""
        If txtCodigoDebito.Text <> "" Then
            BuscarCodigoDebito()
        End If
    End Sub

    Private Sub txtCodigoiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            If txtCuentaiva.Text = "" Then
                btnSeleccionarCodigoiva.Focus()
                Exit Sub
            End If
            txtcodigodescuento.Focus()
        End If
    End Sub

    Private Sub txtCodigoiva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txtCuentaiva.Text = ""
        If txtCodigoiva.Text <> "" Then
            BuscarCodigoiva()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the debit code for g_intAñoProcesar. If more than one row matches, it queries again
    ''' keeping only aux_ter='S' rows. Example: two rows for the code, one with aux_ter 'S', leaves
    ''' that one; if neither has 'S', the second query is empty and the name is cleared.
    ''' </summary>
    Public Sub BuscarCodigoDebito()
        On Error GoTo L0
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue= '" & f_strTextoSQL(txtCodigoDebito.Text) & "' AND anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtDatos.Rows.Count > 1 Then dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & f_strTextoSQL(txtCodigoDebito.Text) & "' AND anno_con = " & g_intAñoProcesar & "  AND aux_ter = 'S'", g_strConexion)

        If dtDatos.Rows.Count <> 0 Then
            ' When the first row has both Rec_Mov and Aux_Ter equal to 'N', the name stays empty
            ' from TextChanged, so f_blnDatosCorrectosAsignar will reject the debit account. This
            ' early exit skips f_blnError.
            If dtDatos.Rows(0).Item("Rec_Mov") = "N" And dtDatos.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoDebito.Focus()
                Exit Sub
            End If
            txtCuentaDebito.Text = dtDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebito.Text = ""
        End If

' Errors in the query or in reading the row, such as a DBNull name, end up here.
L0:
        f_blnError("")
    End Sub

    Private Sub txtCodigoCredito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCredito.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtCuentaCredito.Text = "" Then
                btnSeleccionarCodigoCredito.Focus()
                Exit Sub
            End If
            txtCodigoiva.Focus()
        End If
    End Sub

    Private Sub txtCodigoCredito_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCredito.TextChanged
        txtCuentaCredito.Text = ""
        If txtCodigoCredito.Text <> "" Then
            BuscarCodigoCredito()
        End If
    End Sub

    ''' <summary>
    ''' Same lookup rules as BuscarCodigoDebito, applied to the credit code and name boxes.
    ''' </summary>
    Public Sub BuscarCodigoCredito()

        On Error GoTo L0
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & f_strTextoSQL(txtCodigoCredito.Text) & "' AND anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtDatos.Rows.Count > 1 Then dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoCredito.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND aux_ter='S'", g_strConexion)

        If dtDatos.Rows.Count <> 0 Then
            If dtDatos.Rows(0).Item("Rec_Mov") = "N" And dtDatos.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoCredito.Focus()
                Exit Sub
            End If
            txtCuentaCredito.Text = dtDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaCredito.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Same lookup rules, applied to the VAT code and name boxes.
    ''' </summary>
    Public Sub BuscarCodigoiva()
        On Error GoTo L0
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & f_strTextoSQL(txtCodigoiva.Text) & "' AND anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtDatos.Rows.Count > 1 Then dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoiva.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND aux_ter='S'", g_strConexion)

        If dtDatos.Rows.Count <> 0 Then
            If dtDatos.Rows(0).Item("Rec_Mov") = "N" And dtDatos.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoiva.Focus()
                Exit Sub
            End If
            txtCuentaiva.Text = dtDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaiva.Text = ""
        End If
L0:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Same lookup rules, applied to the discount code and name boxes.
    ''' </summary>
    Public Sub BuscarCodigodescuento()
        On Error GoTo L0
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & f_strTextoSQL(txtcodigodescuento.Text) & "' AND anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtDatos.Rows.Count > 1 Then dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtcodigodescuento.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND aux_ter='S'", g_strConexion)

        If dtDatos.Rows.Count <> 0 Then
            If dtDatos.Rows(0).Item("Rec_Mov") = "N" And dtDatos.Rows(0).Item("Aux_Ter") = "N" Then
                txtcodigodescuento.Focus()
                Exit Sub
            End If
            txtcuentadescuento.Text = dtDatos.Rows(0).Item("nom_cue")
        Else
            txtcuentadescuento.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        ' Opens the default instance of the account selector as a modal dialog after setting its
        ' target tag, nature filter and starting code. Whatever that form does with g_strEnviar
        ' decides where a picked account ends up.
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo debito enlace egreso"
            ' If this text is placed between quotes after nat_cue = , the result accepts accounts
            ' of nature D or C.
            .g_strNaturalezaCuenta = "D' Or nat_cue = 'C"
            .m_strCodigo = txtCodigoDebito.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo credito enlace egreso"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = txtCodigoCredito.Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Checked before assigning, in this order: grid rows, debit code, debit name, credit code,
    ''' credit name, VAT name, VAT code. The first failure shows a message, focuses the input and
    ''' returns False by default. The name boxes are filled only by a successful lookup, so
    ''' requiring them means each code matched a usable account. Discount boxes are not checked
    ''' here; f_blnDatosCorrectos checks the discount columns at save time.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignar() As Boolean
        With dgvArticulo
            If .RowCount = 0 Then
                MsgBox("Debe seleccionar un tipo de egreso que tenga asignado artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                cboTipoEgreso.Focus()
            ElseIf txtCodigoDebito.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoDebito.Focus()
            ElseIf txtCuentaDebito.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoDebito.Focus()
            ElseIf txtCodigoCredito.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable crédito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoCredito.Focus()
            ElseIf txtCuentaCredito.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoCredito.Focus()
            ElseIf txtCuentaiva.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable IVA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoiva.Focus()
            ElseIf txtCodigoiva.Text = "" Then
                MsgBox("Debe ingresar la cuenta contable IVA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoiva.Focus()
            Else
                Return True
            End If
        End With
    End Function


    Private Sub cboTipoEgreso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipoEgreso.SelectedIndexChanged
        ' Clears the inputs and unbinds the grid, so rows loaded for the previous issue type can't
        ' be assigned or saved under the new one.
        On Error Resume Next

        txtCodigoDebito.Text = String.Empty
        txtCuentaDebito.Text = String.Empty
        txtCodigoCredito.Text = String.Empty
        txtCuentaCredito.Text = String.Empty

        txtcodigodescuento.Text = String.Empty
        txtcuentadescuento.Text = String.Empty

        dgvArticulo.DataSource = Nothing
    End Sub

    Private Sub cboSubgrupo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubgrupo.KeyUp
        ' Enter moves on with a Tab only when a subgroup item is actually selected; typed text
        ' that matches no item keeps focus in the combo.
        If e.KeyCode = Keys.Return And Not cboSubgrupo.SelectedIndex = -1 Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cboSubgrupo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubgrupo.Leave
        ' Leaving with a subgroup chosen sends focus to the code search box, whatever control was
        ' next in tab order.
        If cboSubgrupo.Text <> "" Then
            txtCodigo.Focus()
        End If
    End Sub

    Private Sub btnSeleccionarCodigoiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoiva.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo iva enlace egreso"
            ' Uses the same two-nature filter text as the credit picker.
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = txtCodigoiva.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub txtCuentaCredito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCuentaCredito.TextChanged

    End Sub

    Private Sub txtCodigoiva_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoiva.KeyPress
        ' Enter from VAT moves to the discount code, or to the VAT picker when no account name was
        ' found.
        If e.KeyChar = ChrW(13) Then
            If txtCuentaiva.Text = "" Then
                btnSeleccionarCodigoiva.Focus()
                Exit Sub
            End If
            txtcodigodescuento.Focus()
        End If
    End Sub

    Private Sub txtCodigoiva_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoiva.TextChanged
        ' Clears the VAT name, then looks the new code up; an empty box skips the query.
        txtCuentaiva.Text = ""
        If txtCodigoiva.Text <> "" Then
            BuscarCodigoiva()
        End If
    End Sub

    Private Sub cbogrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbogrupo.SelectedIndexChanged
        ' Loads the subgroups of the chosen group, shown as "code -> name", by joining
        ' alm_subgrupo to alm_grupo and filtering on the group code from itemdata. An empty group
        ' text leaves the current subgroup list unchanged.
        If cbogrupo.Text <> "" Then
            LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo", _
                         "cod_subgrupo + ' -> ' +  nom_subgrupo", _
                         "cod_subgrupo", _
                         "alm_grupo.cod_grupo ='" & f_strTextoSQL(cbogrupo.Items(cbogrupo.SelectedIndex).itemdata) & "'", _
                         "nom_subgrupo", _
                         cboSubgrupo, _
                         g_strConexion, _
                         -1)
        End If
    End Sub

    Private Sub txtcodigodescuento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcodigodescuento.KeyPress
        ' Last link of the Enter chain: with a valid discount account, focus goes to Asignar.
        If e.KeyChar = ChrW(13) Then
            If txtcuentadescuento.Text = "" Then
                btnSeleccionarCodigodescuento.Focus()
                Exit Sub
            End If
            btnAsignar.Focus()
        End If

    End Sub

    Private Sub txtcodigodescuento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigodescuento.TextChanged
        ' Same clear-then-lookup pattern as the other code boxes.
        txtcuentadescuento.Text = ""
        If txtcodigodescuento.Text <> "" Then
            BuscarCodigodescuento()
        End If
    End Sub

    Private Sub btnSeleccionarCodigodescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigodescuento.Click
        ' Same two-nature filter text as the debit picker, tagged for the discount account.
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo descuento enlace egreso"
            .g_strNaturalezaCuenta = "D' Or nat_cue = 'C"
            .m_strCodigo = txtcodigodescuento.Text
            .ShowDialog()
        End With
    End Sub

    ' Duplica las comillas simples de un valor que va dentro de un literal SQL
    Private Function f_strTextoSQL(ByVal Valor As Object) As String
        ' Empty grid cells arrive as Nothing or DBNull and become an empty string, so the SQL gets
        ' ''. Other values are converted with CStr first, so 12 gives "12".
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return Replace(CStr(Valor), "'", "''")
    End Function
End Class
