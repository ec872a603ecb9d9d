' Maintains a bill of materials: one header row in alm_lista_encabezado keyed by cod_producto, and
' its item rows in alm_lista_detalle, edited in the dgvDetalle grid. Every toolbar action first
' asks SqlS.f_Permiso for a permission and passes it through f_ActivarBarra, which unlocks the
' fields for Nuevo and Modificar and then enables buttons by reading mskFecha.Enabled as the
' edit-mode flag. Buscar fills the header through f_blnEncabezadoEncontrado and then the grid
' through Detalle. Grid edits recompute each row's total and tax in dgvDetalle_CellEndEdit, and
' CalcularTotal sums them. Guardar validates with f_blnDatosCorrectos, then GuardarOrdenCompra
' writes header and items inside g_Transaccion, inserting or updating according to m_blnEditando.
' The form adds its toolbar buttons to ts on Activated and disposes them on Deactivate, so lookups
' of those buttons by name succeed only while the form is active.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmlistamateriales

    ' ---------------------------------------------
    ' VARIABLES 
    ' ---------------------------------------------

    Private m_intRow As Integer
    ''' <summary>
    ''' Set once the form has been shown, so that Activated repeats the select-permission check only
    ''' on later activations and not before Shown has run its own check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String, m_strReporte As String
    Public m_strCodigoTercero As String
    Public m_strNumeroDisponibilidad As String
    ''' <summary>
    ''' False after Nuevo and True after Modificar; GuardarOrdenCompra uses it to choose between
    ''' inserting a new header and updating the existing header and replacing its items.
    ''' </summary>
    Dim m_blnEditando As Boolean
    ''' <summary>
    ''' Name of the grid column whose cell is being edited, captured in CellBeginEdit so that
    ''' cellTextBox_KeyPress can filter keystrokes for the numeric columns.
    ''' </summary>
    Dim m_strCol As String
    ''' <summary>
    ''' Reused for each button built in VisibleMenu, so after that method runs it refers to the last
    ''' button created; every button gets its Click through AddHandler.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Recomputed from the grid's total and iva columns by CalcularTotal and rounded to whole
    ''' units.
    ''' </summary>
    Private dblSubTotal As Double
    Private dblTotalIva As Double

    ' ---------------------------------------------
    ' EVENTOS DEL FORMULARIO 
    ' ---------------------------------------------

    Private DT_Fecha As Date

    ''' <summary>
    ''' Takes this form's buttons off the ts strip when the form loses activation; the next
    ''' Activated builds a fresh set, so names never repeat on the strip.
    ''' </summary>
    Private Sub frmlistamateriales_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Shows the strip and rebuilds the buttons before rechecking the select permission, because
    ''' f_ActivarBarra sets those buttons' Enabled state.
    ''' </summary>
    Private Sub frmlistamateriales_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()

        If m_blnMostrado = True Then
            ' Skipped on the first activation, since frmlistamateriales_Shown makes the same check
            ' right after it.
            If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the designer columns (cod_articulo, nom_articulo, can_articulo and so on) that the
    ''' rest of the form reads and writes by name.
    ''' </summary>
    Private Sub frmlistamateriales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvDetalle
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' With True, adds the toolbar buttons and separators to ts, each wired to the same handler as
    ''' its menu item, and copies the icons to the menu items. With False, disposes them by name,
    ''' which removes them from the strip. On Error Resume Next lets the method carry on past any
    ''' failed lookup or image.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible Then
                ' The Name values set here are the keys that f_ActivarBarra, the grid focus
                ' handlers and the False branch use to find these buttons.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Image = frmImg.img.Images("guardar")
                AddHandler tsb.Click, AddressOf tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = frmImg.img.Images("guardar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                ' The insert-row and delete-row buttons sit next to each other with no separator
                ' between them; f_ActivarBarra disables both, and they are turned on only while
                ' the grid has focus.
                tsb = New ToolStripButton
                tsb.Name = "tsbInsertarFila"
                tsb.Text = "Insertar Fila"
                tsb.Image = frmImg.img.Images("insertar_fila")
                AddHandler tsb.Click, AddressOf tsmInsertarFila_Click
                .Items.Add(tsb)
                tsmInsertarFila.Image = frmImg.img.Images("insertar_fila")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminarFila"
                tsb.Text = "Eliminar Fila"
                tsb.Image = frmImg.img.Images("eliminar_fila")
                AddHandler tsb.Click, AddressOf tsmEliminarFila_Click
                .Items.Add(tsb)
                tsmEliminarFila.Image = frmImg.img.Images("eliminar_fila")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep6"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")

            Else
                ' Disposing an item also removes it from ts.Items, so the strip is left without
                ' this form's buttons.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbGuardar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbInsertarFila").Dispose()
                .Items("tsbEliminarFila").Dispose()
                .Items("tsbInsertarFila").Dispose()
                .Items("tsbSep6").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            ' Runs on both paths, so the Salir menu item keeps its icon whether the buttons were
            ' just added or just removed.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    ''' <summary>
    ''' The first permission check. A user without select permission has the form closed at once;
    ''' otherwise f_ActivarBarra sets the initial button states before the form is maximized and
    ''' marked as shown.
    ''' </summary>
    Public Sub frmlistamateriales_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then Me.Close()

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    ''' <summary>
    ''' f_ActivarBarra with the Insertar action unlocks and clears the fields, and LimpiarObjetos
    ''' leaves the grid at one row. The RowCount of 10 set afterwards gives the user ten empty rows
    ''' to fill, with today's date as the start date.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActivarBarra(SqlS.f_Permiso("Insertar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoInsert = False Then Exit Sub
        m_blnEditando = False
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFecha.Focus()
        dgvDetalle.RowCount = 10

    End Sub

    ''' <summary>
    ''' Returns the same permission object it was given, so callers can test one flag in a single
    ''' expression. The Insertar action unlocks and clears the fields, and Actualizar only unlocks
    ''' them. Button states then follow from the permission flags and from mskFecha.Enabled. For
    ''' example, while editing only Guardar is enabled; when not editing and a product code is
    ''' loaded, a user with select and update rights gets Buscar, Imprimir and Modificar.
    ''' </summary>
    Public Function f_ActivarBarra(ByRef PermisoUsuario As clsPermiso) As clsPermiso

        On Error Resume Next

        With PermisoUsuario
            ' Other actions, or a missing insert or update right, leave the fields as they are and
            ' only recompute the buttons below.
            If .Accion = "Insertar" And .PermisoInsert Then
                ActDesObjeto(True)
                LimpiarObjetos()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate Then
                ActDesObjeto(True)
            End If

        End With

        ' Everything is disabled first and then enabled again only where the permission flags and
        ' the current state allow it.
        tsmBuscar.Enabled = False
        tsmNuevo.Enabled = False
        tsmGuardar.Enabled = False
        tsmImprimir.Enabled = False
        tsmModificar.Enabled = False

        tsmBuscar.Enabled = PermisoUsuario.PermisoSelect And Not mskFecha.Enabled
        tsmNuevo.Enabled = PermisoUsuario.PermisoInsert And Not mskFecha.Enabled
        tsmGuardar.Enabled = mskFecha.Enabled
        ' Printing and modifying need a loaded product code, because the report query and the
        ' UPDATE filter on txtcodigoproducto.
        tsmImprimir.Enabled = PermisoUsuario.PermisoSelect And txtcodigoproducto.Text <> "" And Not mskFecha.Enabled
        tsmModificar.Enabled = PermisoUsuario.PermisoUpdate And txtcodigoproducto.Text <> "" And Not mskFecha.Enabled

        ' The same rules applied to the toolbar buttons. If these buttons are not on the strip,
        ' for example before Activated or after Deactivate, the failing lookups are skipped under
        ' On Error Resume Next.
        With ts
            .Items("tsbInsertarFila").Enabled = False
            .Items("tsbEliminarFila").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbNuevo").Enabled = False
            .Items("tsbGuardar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And Not mskFecha.Enabled
            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And Not mskFecha.Enabled
            .Items("tsbGuardar").Enabled = mskFecha.Enabled
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtcodigoproducto.Text <> "" And Not mskFecha.Enabled
            .Items("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And txtcodigoproducto.Text <> "" And Not mskFecha.Enabled
        End With

        f_ActivarBarra = PermisoUsuario
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Locks or unlocks all header inputs, the article selector button and the grid together.
    ''' mskFecha.Enabled is read elsewhere as the edit-mode flag, so this call also decides which
    ''' toolbar buttons f_ActivarBarra enables.
    ''' </summary>
    Private Sub ActDesObjeto(ByRef Activar As Boolean)
        pg.ActDes(mskFecha, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(mskfechahasta, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtcodigoproducto, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtsecuencia, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtreferencia, Activar, Nothing, "Vacio", "Vacio")
        btnSeleccionararticulo.Enabled = Activar
        pg.ActDes(txtredondeo, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txteficiencia, Activar, Nothing, "Vacio", "Vacio")


        If Activar = True Then
            dgvDetalle.Enabled = True
        Else
            dgvDetalle.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Resets the header inputs to blanks, or to the empty date mask, and sets eficiencia to "0".
    ''' It shrinks the grid to a single row and clears that row's cells, so both Nuevo and a search
    ''' start from a known state.
    ''' </summary>
    Private Sub LimpiarObjetos()
        Dim row As DataGridViewRow
        txtproducto.Text = ""
        mskFecha.Text = "__/__/____"
        mskfechahasta.Text = "__/__/____"
        txtcodigoproducto.Text = ""
        txtreferencia.Text = ""
        txtsecuencia.Text = ""
        m_strCodigoTercero = ""


        txtredondeo.Text = ""
        txteficiencia.Text = "0"

        ' Setting RowCount to 1 drops every row after the first, so only row 0 needs its values
        ' reset.
        dgvDetalle.RowCount = 1
        With dgvDetalle.Rows(0)
            .Cells.Item("cod_articulo").Value = ""
            .Cells.Item("nom_articulo").Value = ""
            .Cells.Item("descripcion").Value = ""
            .Cells.Item("val_articulo").Value = 0
            .Cells.Item("iva_articulo").Value = 0
            .Cells.Item("iva").Value = 0
            .Cells.Item("total").Value = 0
            .Cells.Item("fec_desde").Value = ""
            .Cells.Item("fec_hasta").Value = ""

        End With

    End Sub

    ''' <summary>
    ''' Actualizar unlocks the fields without clearing the loaded data. The product code is then
    ''' locked again, because it is the key in the UPDATE and DELETE statements run by
    ''' GuardarOrdenCompra.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If f_ActivarBarra(SqlS.f_Permiso("Actualizar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoUpdate = False Then Exit Sub

        m_blnEditando = True
        pg.Des(txtcodigoproducto)
        mskFecha.Focus()

    End Sub

    ''' <summary>
    ''' Asks for a product code and loads its header and items. A code with no header clears the
    ''' form and reports that no list is registered.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        Dim numero As String, blnExito As Byte, blnExito1 As Byte
        ' InputBox returns an empty string when the user cancels, and in that case nothing is
        ' loaded.
        numero = InputBox("Número de producto", "Lista de Materiales", "")
        On Error GoTo L0
        If numero <> "" Then
            ' Returns 1 when a header row exists and 2 when it does not.
            blnExito = f_blnEncabezadoEncontrado(numero)
            If blnExito = 1 Then
                ' Runs after the header has been filled, because Detalle reads the product code
                ' from txtcodigoproducto.
                Detalle()
            ElseIf blnExito = 2 Then
                LimpiarObjetos()
                MsgBox("La lista de materiales no se encuentra registrada.", vbInformation, g_strApp)

            End If
        End If
        ' Called again so that Imprimir and Modificar become available now that a product code may
        ' be loaded.
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If

' Reached both by falling through after a normal run and by the error jump, so pg.f_blnError runs
' in either case.
L0:
        Dim strerror As String = ""
        pg.f_blnError(strerror)

    End Sub

    ''' <summary>
    ''' Loads the Crystal report file from the Reportes folder next to the executable, fills its
    ''' formula fields and data, and shows it modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        On Error GoTo L0

        ' The MDI parent is disabled while the report dialog is open and re-enabled at L0, which
        ' is reached on success and on error alike.
        mdisysalmacen.Enabled = False

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\lista_materiales.rpt")
            ' Crystal formula text must be a literal, so each value is wrapped in single quotes.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' Columns are aliased to the field names the report reads: for example the header's
            ' secuencia becomes nom_ter and the item's fec_hasta becomes valor_letras. Only the
            ' items of the current product code are returned, with its quotes doubled.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable("SELECT " & _
                                                        "dbo.alm_lista_detalle.cod_producto AS num_orden_compra, " & _
                                                        "dbo.alm_lista_detalle.Des_Articulo, " & _
                                                        "dbo.alm_lista_detalle.cod_articulo, " & _
                                                        "dbo.alm_lista_detalle.Can_Articulo, " & _
                                                        "dbo.alm_lista_detalle.Val_Articulo, " & _
                                                        "dbo.alm_lista_detalle.IVA_Articulo, " & _
                                                        "dbo.alm_lista_detalle.iva_valor, " & _
                                                        "dbo.alm_lista_detalle.fec_desde as fec_orden_compra, " & _
                                                        "dbo.alm_lista_detalle.fec_hasta as valor_letras, " & _
                                                        "dbo.alm_articulo.nom_articulo, " & _
                                                        "dbo.alm_lista_encabezado.referencia as num_disponibilidad," & _
                                                        "dbo.alm_lista_encabezado.secuencia as nom_ter, " & _
                                                        "dbo.alm_lista_encabezado.redondeo, " & _
                                                        "dbo.alm_lista_encabezado.eficiencia, " & _
                                                        "dbo.alm_lista_encabezado.fabrica as cod_ter, " & _
                                                        "dbo.alm_lista_encabezado.kit as nit_ter " & _
                                                        " From " & _
                                                        " dbo.alm_lista_detalle INNER JOIN " & _
                                                        " dbo.alm_lista_encabezado ON dbo.alm_lista_detalle.cod_producto = dbo.alm_lista_encabezado.cod_producto INNER JOIN " & _
                                                        " dbo.alm_articulo ON dbo.alm_lista_detalle.cod_articulo = dbo.alm_articulo.cod_articulo " & _
                                                        " WHERE dbo.alm_lista_detalle.cod_producto ='" & Replace(txtcodigoproducto.Text, "'", "''") & "'", g_strConexion))
            .Text = "Lista de Materiales"
            .ShowDialog()
        End With

L0:
        mdisysalmacen.Enabled = True
        Dim strerror As String = ""
        pg.f_blnError(strerror)

    End Sub

    ''' <summary>
    ''' While editing, Cerrar cancels the edit: it locks and clears the fields and refreshes the
    ''' buttons. When not editing, it closes the form.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        If mskFecha.Enabled = True Then
            ActDesObjeto(False)
            LimpiarObjetos()

            If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hides the toolbar strip again, since Activated made it visible, and releases the form.
    ''' </summary>
    Private Sub frmlistamateriales_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ts.Visible = False
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Closes the MDI parent window, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysalmacen.Close()
    End Sub

    ''' <summary>
    ''' Validates, asks for confirmation, and then saves. After a save the fields are locked, so
    ''' f_ActivarBarra turns Buscar and Nuevo back on. Any error jumps to L0, where the transaction
    ''' is rolled back if pg.f_blnError returns True.
    ''' </summary>
    Public Sub tsmGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click

        If f_blnDatosCorrectos() = False Then Exit Sub


        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub

        On Error GoTo L0
        GuardarOrdenCompra()

        ActDesObjeto(False)

        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion)).PermisoSelect = False Then Me.Close()

L0:
        Dim strerror As String = ""
        If pg.f_blnError(strerror) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    ''' <summary>
    ''' Opens the article selector modally for the header, passing the current product code and the
    ''' tag "Listado de Materiales" in g_strEnviar.
    ''' </summary>
    Private Sub btnSeleccionararticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionararticulo.Click
        With frmArticuloSeleccionar
            .g_strEnviar = "Listado de Materiales"
            .m_strCodigoArticulo = txtcodigoproducto.Text
            .ShowDialog()
        End With

    End Sub

    Private Sub dgvDetalle_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvDetalle.CellBeginEdit

        m_strCol = dgvDetalle.Columns(e.ColumnIndex).Name


    End Sub

    ''' <summary>
    ''' Only a click in the btnBuscarArticulo column opens the selector, seeded with that row's
    ''' article code and tagged "lista materiales".
    ''' </summary>
    Private Sub dgvDetalle_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellClick
        With frmArticuloSeleccionar
            If e.ColumnIndex = dgvDetalle.Columns.Item("btnBuscarArticulo").Index Then 'Salta al elemento
                .g_strEnviar = "lista materiales"
                .m_strCodigoArticulo = dgvDetalle.Item("cod_articulo", dgvDetalle.CurrentRow.Index).Value
                .ShowDialog()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Runs when a cell edit is committed. It replaces empty numbers with 0, looks up the article
    ''' name when the code changes, and recomputes the row's total (quantity times price) and tax
    ''' (that product times rate divided by 100). It then refreshes the sums and blanks the row if
    ''' its code is already used in another row.
    ''' </summary>
    Private Sub dgvDetalle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellEndEdit

        ' Rows without an article code are left alone: no totals, no lookup and no duplicate
        ' check.
        With dgvDetalle.Rows(e.RowIndex).Cells("cod_articulo")
            If .Value Is Nothing Or .Value = "" Then
                Exit Sub
            End If
        End With

        ' Empty or missing quantities, prices and rates become 0, so the multiplications below do
        ' not fail on Nothing or an empty string.
        With dgvDetalle.Rows(e.RowIndex)
            If .Cells("can_articulo").Value Is Nothing Then
                .Cells("can_articulo").Value = 0
            ElseIf .Cells("can_articulo").Value.ToString = "" Then
                .Cells("can_articulo").Value = 0
            End If

            If .Cells("val_articulo").Value Is Nothing Then
                .Cells("val_articulo").Value = 0
            ElseIf .Cells("val_articulo").Value.ToString = "" Then
                .Cells("val_articulo").Value = 0
            End If

            If .Cells("iva_articulo").Value Is Nothing Then
                .Cells("iva_articulo").Value = 0
            ElseIf .Cells("iva_articulo").Value.ToString = "" Then
                .Cells("iva_articulo").Value = 0
            End If

        End With

        ' A changed code clears the name before the lookup; the name stays blank when no matching
        ' article exists. The rate, tax and total are reset to 0 because they belonged to the
        ' previous article.
        If dgvDetalle.Columns.Item("cod_articulo").Index = e.ColumnIndex Then
            dgvDetalle.Item("nom_articulo", dgvDetalle.CurrentRow.Index).Value = ""
            If dgvDetalle.Item("cod_articulo", dgvDetalle.CurrentRow.Index).Value <> "" Then
                BuscarArticulo()
                dgvDetalle.Item("iva_articulo", dgvDetalle.CurrentRow.Index).Value = 0
                dgvDetalle.Item("iva", dgvDetalle.CurrentRow.Index).Value = 0
                dgvDetalle.Item("total", dgvDetalle.CurrentRow.Index).Value = 0
            End If
        End If

        ' Changing the price sets total = quantity × price when the quantity is not zero; for
        ' example 3 × 2500 gives 7500.
        If e.ColumnIndex = dgvDetalle.Columns.Item("val_articulo").Index Then
            With dgvDetalle
                If pg.f_Val(.Item("can_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                    .Item("total", .CurrentRow.Index).Value = .Item("can_articulo", .CurrentRow.Index).Value * .Item("val_articulo", .CurrentRow.Index).Value
                End If
            End With
        End If

        If e.ColumnIndex = dgvDetalle.Columns.Item("can_articulo").Index Then
            With dgvDetalle
                If pg.f_Val(.Item("val_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                    .Item("total", .CurrentRow.Index).Value = .Item("can_articulo", .CurrentRow.Index).Value * .Item("val_articulo", .CurrentRow.Index).Value
                End If
            End With
        End If

        ' Changing the rate sets the tax when both quantity and price are not zero; for example 3
        ' × 2500 × 19 / 100 gives 1425.
        If e.ColumnIndex = dgvDetalle.Columns.Item("iva_articulo").Index Then
            With dgvDetalle
                If pg.f_Val(.Item("can_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 And pg.f_Val(.Item("val_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                    .Item("iva", dgvDetalle.CurrentRow.Index).Value = (.Item("can_articulo", dgvDetalle.CurrentRow.Index).Value * .Item("val_articulo", dgvDetalle.CurrentRow.Index).Value) * (.Item("iva_articulo", dgvDetalle.CurrentRow.Index).Value / 100)
                End If
            End With
        End If

        ' Changing the quantity also recomputes the tax with the current rate, read through
        ' pg.f_Val so that an empty rate counts as 0.
        If e.ColumnIndex = dgvDetalle.Columns.Item("can_articulo").Index Then
            With dgvDetalle
                If pg.f_Val(.Item("val_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                    .Item("iva", dgvDetalle.CurrentRow.Index).Value = (.Item("can_articulo", dgvDetalle.CurrentRow.Index).Value * .Item("val_articulo", dgvDetalle.CurrentRow.Index).Value) * (pg.f_Val(.Item("iva_articulo", dgvDetalle.CurrentRow.Index).Value) / 100)
                End If
            End With
        End If

        If e.ColumnIndex = dgvDetalle.Columns.Item("val_articulo").Index Then
            With dgvDetalle
                If pg.f_Val(.Item("can_articulo", dgvDetalle.CurrentRow.Index).Value) <> 0 Then
                    .Item("iva", dgvDetalle.CurrentRow.Index).Value = (.Item("can_articulo", dgvDetalle.CurrentRow.Index).Value * .Item("val_articulo", dgvDetalle.CurrentRow.Index).Value) * (pg.f_Val(.Item("iva_articulo", dgvDetalle.CurrentRow.Index).Value) / 100)
                End If
            End With
        End If

        CalcularTotal()

        ' If the code already appears in another row, this row's name, quantity, price and rate
        ' are cleared. The blank name later makes f_blnDatosCorrectos reject the save until the
        ' code is changed.
        If f_blnArticulo_En_Grilla(e.RowIndex) Then
            With dgvDetalle
                .Item("nom_articulo", .CurrentRow.Index).Value = ""
                .Item("can_articulo", .CurrentRow.Index).Value = 0
                .Item("val_articulo", .CurrentRow.Index).Value = 0
                .Item("iva_articulo", .CurrentRow.Index).Value = 0

            End With
        End If

    End Sub

    ''' <summary>
    ''' Looks up the current row's article code in alm_articulo, leaving out articles whose
    ''' con_devolutivo is 'S', and writes the name into the row. Appending "" turns a Nothing cell
    ''' into an empty string before the quotes are doubled.
    ''' </summary>
    Private Sub BuscarArticulo()

        On Error GoTo L0
        Dim dtt As DataTable = SqlS.f_dtDataTable("SELECT nom_articulo, cod_articulo " & _
                                                  "FROM alm_articulo WHERE cod_articulo ='" & _
                                                  Replace(dgvDetalle.Item("cod_articulo", dgvDetalle.CurrentRow.Index).Value & "", "'", "''") & "' and " & _
                                                  "con_devolutivo<>'S'", g_strConexion)

        If dtt.Rows.Count > 0 Then
            With dgvDetalle
                .Item("nom_articulo", .CurrentRow.Index).Value = dtt.Rows(0).Item("nom_articulo")
            End With
        End If

L0:
        Dim strerror As String = ""
        pg.f_blnError(strerror)

    End Sub
    ''' <summary>
    ''' Same lookup as BuscarArticulo but for the header product code, filling txtproducto. A code
    ''' with no match leaves txtproducto blank, since the caller has just cleared it.
    ''' </summary>
    Private Sub BuscarArticulo1()

        On Error GoTo L0
        Dim dtt As DataTable = SqlS.f_dtDataTable("SELECT nom_articulo, cod_articulo " & _
                                                 "FROM alm_articulo WHERE cod_articulo ='" & _
                                                 Replace(txtcodigoproducto.Text, "'", "''") & "' and " & _
                                                 "con_devolutivo<>'S'", g_strConexion)

        If dtt.Rows.Count > 0 Then
            With dgvDetalle
                txtproducto.Text = dtt.Rows(0).Item("nom_articulo")
            End With
        End If

L0:
        Dim strerror As String = ""
        pg.f_blnError(strerror)

    End Sub

    ''' <summary>
    ''' Sums the total and iva columns over every grid row, skipping empty or zero cells, and rounds
    ''' each sum with Math.Round. That rounds halves to the nearest even number: 8700.5 becomes 8700
    ''' and 8701.5 becomes 8702.
    ''' </summary>
    Private Sub CalcularTotal()

        Dim i As Integer

        dblSubTotal = 0
        dblTotalIva = 0

        For i = 0 To dgvDetalle.RowCount - 1
            If Not dgvDetalle.Rows(i).Cells("total").Value Is Nothing And Not pg.f_Val(dgvDetalle.Rows(i).Cells("total").Value) = 0 Then
                dblSubTotal += dgvDetalle.Rows(i).Cells("total").Value
            End If
        Next

        dblSubTotal = Math.Round(dblSubTotal)


        For i = 0 To dgvDetalle.Rows.Count - 1
            If Not dgvDetalle.Rows(i).Cells("iva").Value Is Nothing And Not pg.f_Val(dgvDetalle.Rows(i).Cells("iva").Value) = 0 Then
                dblTotalIva += dgvDetalle.Rows(i).Cells("iva").Value
            End If
        Next

        dblTotalIva = Math.Round(dblTotalIva)

    End Sub

    ''' <summary>
    ''' True when any other row has the same article code as the given row, compared in upper case,
    ''' so "ab1" and "AB1" count as duplicates.
    ''' </summary>
    Private Function f_blnArticulo_En_Grilla(ByVal Row As Long) As Boolean
        Dim intIndex As Integer
        With dgvDetalle
            For intIndex = 0 To .RowCount - 1
                If Not intIndex = Row Then
                    If UCase(.Rows(intIndex).Cells("cod_articulo").Value) = UCase(.Rows(Row).Cells("cod_articulo").Value) Then
                        Return True
                    End If
                End If
            Next
        End With

        Return False

    End Function

    ''' <summary>
    ''' Checks the start date, compacts the grid, then checks every row except the last. Each
    ''' failure shows a message and leaves through Exit Function, so the Boolean result keeps its
    ''' default of False; only a full pass returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim Bandera As Boolean = False


        If Not IsDate(mskFecha.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'", vbInformation, g_strApp)
            mskFecha.Focus()
            Exit Function
        ElseIf CDate(mskFecha.Text) > Today() Then
            MsgBox("La fecha de la orden de compra no debe ser mayor de la fecha actual: " & Today, vbInformation, g_strApp)
            mskFecha.Focus()
            Exit Function
        ElseIf g_intAñoProcesar <> Year(CDate(Format(CDate(mskFecha.Text), "dd/MM/yyyy"))) Then
            MsgBox("La fecha de la orden de compra no corresponde al año en proceso", vbInformation, g_strApp)
            Exit Function
        End If


        With dgvDetalle
            ' Removes rows with an empty code one at a time, restarting the scan after each
            ' removal because the indexes shift. For example, codes [A, "", B, ""] become [A, B,
            ' ""] and the loop stops. The loop ends only when a pass finds an empty code in the
            ' last row.
            Do While Bandera = False

                For i As Integer = 0 To .RowCount - 1
                    If .Rows(i).Cells("cod_articulo").Value = "" Then
                        If Not i = .RowCount - 1 Then
                            .Rows.RemoveAt(i)
                            Exit For
                        Else
                            Bandera = True
                        End If
                    End If
                Next

            Loop


            ' The checks stop at RowCount - 2 because the compaction leaves the trailing row
            ' empty, and GuardarOrdenCompra also skips that row.
            For j As Integer = 0 To .RowCount - 2
                If .Rows(j).Cells("cod_articulo").Value = "" Then
                    MsgBox("Debe ingresar el código del elemento.", vbInformation, g_strApp)
                    Exit Function

                End If
            Next

            For j As Integer = 0 To .RowCount - 2
                If .Rows(j).Cells("nom_articulo").Value = "" Then
                    MsgBox("Debe ingresar un elemento que se encuentre registrado.", vbInformation, g_strApp)
                    Exit Function

                End If
            Next

            For j As Integer = 0 To .RowCount - 2
                If .Rows(j).Cells("can_articulo").Value = 0 Then
                    MsgBox("Debe ingresar la can_articulo del elemento.", vbInformation, My.Application.Info.ProductName)
                    Exit Function

                End If
            Next

            For j As Integer = 0 To .RowCount - 2
                ' The rate must be 100 or less, and both item dates must parse as dates, since
                ' GuardarOrdenCompra formats them with CDate.
                If pg.f_Val(.Rows(j).Cells("iva_articulo").Value) > 100 Then
                    MsgBox("El valor del I.V.A. no puede ser mayor de 100.", vbInformation, g_strApp)
                    Exit Function
                ElseIf Not IsDate(.Rows(j).Cells("fec_desde").Value) Or Not IsDate(.Rows(j).Cells("fec_hasta").Value) Then
                    MsgBox("Debe ingresar las fechas del elemento.", vbInformation, g_strApp)
                    Exit Function
                End If
            Next

        End With



        Return True

    End Function

    ''' <summary>
    ''' Opens a transaction on cn and stores it in g_Transaccion so that Guardar's error handler can
    ''' roll it back. It then inserts or updates the header, replaces the items, and commits. Dates
    ''' are written as yyyyMMdd, and fabrica and kit are stored as "S" or "N" from the radio
    ''' buttons.
    ''' </summary>
    Private Sub GuardarOrdenCompra()


        Dim lngConsecutivo As Int32, strActualiza As String
        Dim intNumeroOrden As Int32
        Dim drow As DataRow

        Dim blnExito As Boolean = True
        Dim int As Integer
        Select Case m_blnEditando
            Case False
                g_Transaccion = cn.BeginTransaction
                SqlS.f_intSQL("INSERT INTO alm_lista_encabezado(cod_producto, fec_desde, fec_hasta, referencia, secuencia, redondeo, eficiencia, fabrica, kit, ide_usuario, año) " & _
                              "VALUES('" & Replace(txtcodigoproducto.Text, "'", "''") & "','" & Format(CDate(mskFecha.Text), "yyyyMMdd") & "','" & Format(CDate(mskfechahasta.Text), "yyyyMMdd") & "','" & Replace(txtreferencia.Text, "'", "''") & _
                              "','" & Replace(txtsecuencia.Text, "'", "''") & "','" & Replace(txtredondeo.Text, "'", "''") & "','" & Replace(txteficiencia.Text, "'", "''") & "','" & IIf(rbtfabrica.Checked, "S", "N") & "','" & IIf(rbtkit.Checked, "S", "N") & "','" & g_lngIdeUsuario & "','" & g_intAñoProcesar & "')", _
                              cn, g_Transaccion)
            Case True
                ' The edit path keys the UPDATE on the product code, which Modificar locked so it
                ' cannot change while editing.
                g_Transaccion = cn.BeginTransaction
                SqlS.f_intSQL("UPDATE alm_lista_encabezado SET cod_producto ='" & Replace(txtcodigoproducto.Text, "'", "''") _
                              & "', fec_desde ='" & Format(CDate(mskFecha.Text), "yyyyMMdd") _
                              & "', fec_hasta ='" & Format(CDate(mskfechahasta.Text), "yyyyMMdd") _
                              & "', referencia ='" & Replace(txtreferencia.Text, "'", "''") _
                              & "', secuencia ='" & Str(txtsecuencia.Text) & "', redondeo ='" & Str(txtredondeo.Text) & "', eficiencia ='" & Str(txteficiencia.Text) _
                              & "', fabrica ='" & IIf(rbtfabrica.Checked, "S", "N") & "', " _
                              & "kit ='" & IIf(rbtkit.Checked, "S", "N") & "', " _
                              & "año='" & g_intAñoProcesar & "' " _
                              & "WHERE cod_producto ='" & Replace(txtcodigoproducto.Text, "'", "''") & "'", _
                              cn, g_Transaccion)
                If m_blnEditando = True Then
                    ' All stored items for the product are deleted here and then inserted again
                    ' from the grid below, so the saved items match the grid exactly.
                    SqlS.f_intSQL("DELETE FROM alm_lista_detalle WHERE cod_producto ='" & Replace(txtcodigoproducto.Text, "'", "''") & "'", cn, g_Transaccion)

                End If
        End Select
        With dgvDetalle
            ' Every row except the trailing empty one is written, the same range that
            ' f_blnDatosCorrectos checked.
            For int = 0 To .RowCount - 2
                SqlS.f_intSQL("INSERT INTO alm_lista_detalle(cod_producto, cod_articulo, des_articulo, can_articulo, val_articulo, iva_articulo, fec_desde, fec_hasta, iva_valor) " & _
                              "VALUES('" & Replace(txtcodigoproducto.Text, "'", "''") & "','" & Replace(.Rows(int).Cells("cod_articulo").Value & "", "'", "''") & "','" & Replace(.Rows(int).Cells("nom_articulo").Value & "", "'", "''") & "', '" _
                              & Str(.Rows(int).Cells("can_articulo").Value) & "','" & Str(.Rows(int).Cells("val_articulo").Value) & "','" & Str(.Rows(int).Cells("iva_articulo").Value) & "','" & Format(CDate(.Rows(int).Cells("fec_desde").Value), "yyyyMMdd") & "', '" _
                              & Format(CDate(.Rows(int).Cells("fec_hasta").Value), "yyyyMMdd") & "', '" & Str(.Rows(int).Cells("iva").Value) & "')", cn, g_Transaccion)
            Next
        End With

        ' Commit happens only after every statement has succeeded; an earlier exception reaches
        ' Guardar's L0, where the transaction is rolled back.
        g_Transaccion.Commit()
        MsgBox("La lista de manofactura se registro con éxito.", vbInformation, "Importante")

    End Sub


    ''' <summary>
    ''' Looks up the header for a product code. If found, it clears the form and copies the header
    ''' values into the inputs and radio buttons, returning 1; otherwise it returns 2 and leaves the
    ''' form unchanged. Setting txtcodigoproducto also fires its TextChanged handler, which fills
    ''' txtproducto.
    ''' </summary>
    Private Function f_blnEncabezadoEncontrado(ByVal numero As String) As Byte

        Dim i As Date = Nothing, blnExito As Boolean
        Dim dt1 As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_lista_encabezado WHERE cod_producto = '" & Replace(numero, "'", "''") & "'", g_strConexion)

        If dt1.Rows().Count > 0 Then
            LimpiarObjetos()
            txtcodigoproducto.Text = dt1.Rows(0).Item("cod_producto")
            txtreferencia.Text = dt1.Rows(0).Item("referencia")
            txtsecuencia.Text = dt1.Rows(0).Item("secuencia")
            txtredondeo.Text = dt1.Rows(0).Item("redondeo")
            txteficiencia.Text = dt1.Rows(0).Item("eficiencia")
            mskFecha.Text = Format(CDate(dt1.Rows(0).Item("fec_desde")), "dd/MM/yyyy")
            mskfechahasta.Text = Format(CDate(dt1.Rows(0).Item("fec_hasta")), "dd/MM/yyyy")
            ' The fabrica and kit radio buttons are checked only when the stored value is "S".
            If pg.f_strNulo(dt1.Rows(0).Item("fabrica") = "S") Then
                rbtfabrica.Checked = True
            Else
                rbtfabrica.Checked = False
            End If
            If pg.f_strNulo(dt1.Rows(0).Item("kit") = "S") Then
                rbtkit.Checked = True
            Else
                rbtkit.Checked = False
            End If
            f_blnEncabezadoEncontrado = 1
        Else
            f_blnEncabezadoEncontrado = 2
        End If

        pg.dtCerrar(dt1)
    End Function

    ''' <summary>
    ''' Loads the items of the current product code into the grid. It appends one row per item after
    ''' the blank row that LimpiarObjetos left, then fills rows from index 0. The extra row ends up
    ''' last and empty, which matches the RowCount - 2 convention used for saving.
    ''' </summary>
    Private Sub Detalle()
        Dim filas As Integer
        Dim dt1 As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_lista_detalle WHERE cod_producto = '" & _
                                                  Replace(txtcodigoproducto.Text, "'", "''") & "'", g_strConexion)
        If dt1.Rows().Count > 0 Then
            With dgvDetalle
                Dim drow As DataGridViewRow

                For i As Integer = 0 To dt1.Rows.Count - 1
                    .Rows.Add()
                Next
                For i As Integer = 0 To dt1.Rows.Count - 1

                    .Rows(i).Cells("cod_articulo").Value = dt1.Rows(i).Item("cod_articulo")
                    Dim dtt As DataTable = SqlS.f_dtDataTable("SELECT nom_articulo, cod_articulo " & _
                                                 "FROM alm_articulo WHERE cod_articulo ='" & _
                                                 Replace(dt1.Rows(i).Item("cod_articulo") & "", "'", "''") & "' and " & _
                                                 "con_devolutivo<>'S'", g_strConexion)
                    ' The article name comes from alm_articulo, leaving out articles whose
                    ' con_devolutivo is 'S'. If no row matches, the name cell is left unset and
                    ' validation will ask for a registered article.
                    If dtt.Rows.Count > 0 Then .Rows(i).Cells("nom_articulo").Value = dtt.Rows(0).Item("nom_articulo")
                    .Rows(i).Cells("descripcion").Value = dt1.Rows(i).Item("des_articulo")
                    .Rows(i).Cells("can_articulo").Value = dt1.Rows(i).Item("can_articulo")
                    .Rows(i).Cells("val_articulo").Value = dt1.Rows(i).Item("val_articulo")
                    .Rows(i).Cells("iva_articulo").Value = dt1.Rows(i).Item("iva_articulo")
                    .Rows(i).Cells("fec_desde").Value = dt1.Rows(i).Item("fec_desde")
                    .Rows(i).Cells("fec_hasta").Value = dt1.Rows(i).Item("fec_hasta")
                    .Rows(i).Cells("iva").Value = dt1.Rows(i).Item("iva_valor")
                    ' Total is recomputed as quantity × price, while the tax is taken as stored in
                    ' iva_valor rather than recomputed.
                    .Rows(i).Cells("total").Value = .Rows(i).Cells("can_articulo").Value * .Rows(i).Cells("val_articulo").Value

                Next
                CalcularTotal()


            End With
        End If

        pg.dtCerrar(dt1)
    End Sub

    Private Sub txtNumDisponibilidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BuscarDisponibilidad()

        If m_blnEditando = False Then
        Else
        End If
        Dim dtDato As DataTable

    End Sub

    ''' <summary>
    ''' Holds the current text editing control so that its KeyPress event reaches
    ''' cellTextBox_KeyPress.
    ''' </summary>
    Private WithEvents cellTextBox As TextBox
    ''' <summary>
    ''' For text cells, limits input to 18 characters and shows the cell being edited in bold dark
    ''' green on the Info background.
    ''' </summary>
    Private Sub dgvDetalle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvDetalle.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then

            Me.cellTextBox = e.Control
            If Not cellTextBox Is Nothing Then cellTextBox.MaxLength = 18
            With e.CellStyle
                .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
                .ForeColor = System.Drawing.Color.DarkGreen
                .BackColor = SystemColors.Info
            End With


        End If

    End Sub

    Private Sub txtObservacion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' si se digita enter, se desactiva el caracter
        If e.KeyChar = Chr(13) Then e.KeyChar = Chr(0)

    End Sub

    ' ---------------------------------------------
    ' insertar y eliminar fila el la grilla
    ' ---------------------------------------------

    Public Sub tsmInsertarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmInsertarFila.Click
        ' Appends an empty row at the end of the grid.
        dgvDetalle.Rows.Add()

    End Sub

    Public Sub tsmEliminarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminarFila.Click
        ' There is nothing to delete without a current row, and the new-row placeholder cannot be
        ' removed; after a removal the sums are recomputed.
        If dgvDetalle.CurrentRow Is Nothing OrElse dgvDetalle.CurrentRow.IsNewRow Then Exit Sub
        dgvDetalle.Rows.RemoveAt(dgvDetalle.CurrentRow.Index)
        CalcularTotal()

    End Sub

    ''' <summary>
    ''' The row buttons and menu items are enabled only while the grid has focus and is not
    ''' read-only; LostFocus disables them again.
    ''' </summary>
    Private Sub dgvDetalle_GotFocus(sender As Object, e As EventArgs) Handles dgvDetalle.GotFocus

        On Error Resume Next
        ts.Items("tsbEliminarFila").Enabled = Not dgvDetalle.ReadOnly
        ts.Items("tsbInsertarFila").Enabled = Not dgvDetalle.ReadOnly

        tsmEliminarFila.Enabled = Not dgvDetalle.ReadOnly
        tsmInsertarFila.Enabled = Not dgvDetalle.ReadOnly

    End Sub

    Private Sub dgvDetalle_LostFocus(sender As Object, e As EventArgs) Handles dgvDetalle.LostFocus

        On Error Resume Next
        ts.Items("tsbEliminarFila").Enabled = False
        ts.Items("tsbInsertarFila").Enabled = False

        tsmEliminarFila.Enabled = False
        tsmInsertarFila.Enabled = False

    End Sub

    ''' <summary>
    ''' Centers grp horizontally 4 pixels from the top; for example, a client width of 1000 and a
    ''' grp width of 600 give Left = 200. When the MDI toolbar is disabled, the grid fills the
    ''' client area and grp stays hidden. Otherwise grp is shown and spl is placed below it.
    ''' </summary>
    Private Sub frmlistamateriales_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        On Error Resume Next

        With grp
            .Top = 4
            .Left = ((Me.ClientRectangle.Width / 2) - (.Width / 2))
            .Visible = False

        End With

        If mdisysalmacen.tsBarra.Enabled = False Then
            With dgvDetalle
                .Top = 4
                .Height = Me.ClientRectangle.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        Else
            grp.Visible = True
            With spl
                .Top = grp.Top + grp.Height + 4
                .Height = Me.ClientRectangle.Height - grp.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With


        End If
    End Sub

    ''' <summary>
    ''' Only the quantity, price, rate and tax columns, matched by name without regard to case, pass
    ''' their keystrokes through pg.PF.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress

        If m_strCol.ToUpper() = "can_articulo".ToUpper() Or m_strCol.ToUpper = "val_articulo".ToUpper() Or m_strCol.ToUpper = "iva_articulo".ToUpper Or m_strCol.ToUpper = "iva".ToUpper Then
            e.KeyChar = pg.PF(cellTextBox, e.KeyChar)
        End If
    End Sub

    Private Sub txtValorDisponibilidad_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Only warns when the typed date is outside the year in process; the save is blocked later by
    ''' f_blnDatosCorrectos.
    ''' </summary>
    Private Sub mskFecha_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsDate(mskFecha.Text) Then
            If g_intAñoProcesar <> Year(CDate(Format(CDate(mskFecha.Text), "dd/MM/yyyy"))) Then
                MsgBox("La fecha de la orden de compra no corresponde al año en proceso", vbInformation, g_strApp)
            Else

            End If
            Return
        End If
    End Sub

    Private Sub mskFecha_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)
    End Sub

    Private Sub txtNumDisponibilidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub spl_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spl.Panel2.Paint
    End Sub

    Private Sub txtcodigoproducto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigoproducto.Leave

    End Sub

    ''' <summary>
    ''' Each change clears the product name and, for a non-empty code, looks it up again, so every
    ''' keystroke runs a query.
    ''' </summary>
    Private Sub txtcodigoproducto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigoproducto.TextChanged
        txtproducto.Text = ""

        If txtcodigoproducto.Text <> "" Then
            BuscarArticulo1()
        End If
    End Sub

    Private Sub dgvDetalle_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDetalle.CellContentClick

    End Sub

    Private Sub dgvDetalle_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvDetalle.CellValidating

    End Sub
End Class
