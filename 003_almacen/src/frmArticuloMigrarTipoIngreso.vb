' Lets the user pick articles in a source grid and link them to a target income type, then saves
' those links in one database transaction. LlenarArticuloMigrar fills dgvMigrar, either from the
' view for the chosen source type or from the whole article table when no source type is chosen.
' LlenarArticuloAsignar preloads dgvAsignar with the links already stored for the target type. The
' move buttons shuttle rows between the two grids by cod_articulo, renumber the target rows and
' refresh its header. Saving inserts only the article and type pairs not yet stored, using the
' shared connection cn and g_Transaccion. Permission checks on Shown and on later activations
' close the form, and each activation adds this form's buttons to the shared toolbar ts, which
' deactivation removes by name.
Imports FirebirdSql.Data.FirebirdClient
Public Class frmArticuloMigrarTipoIngreso
    '<<<-----VARIABLES----->>>
    Dim m_strSQL As String
    ''' <summary>
    ''' Reused for each toolbar button that VisibleMenu creates, so after activation it refers to
    ''' the Cerrar button; the buttons are later found by their Name, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Dim m_blnMostrado As Boolean  'Para controlar cuando mostrar el mensaje que no tiene permiso de acceder
#Region "Seleccionar artículo"
    ''' <summary>
    ''' Both combos are filled from the same income-type table and then get a blank first item,
    ''' which stands for "no type chosen": the target-side handlers stop on it, and
    ''' LlenarArticuloMigrar falls back to listing all articles.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("alm_orden_ingreso_tipo",
                     "nom_tipo_ingreso", "cod_tipo_ingreso", "", "cod_tipo_ingreso", cboTipoIngresoMigrar, g_strConexion, -1)
        LlenarObjeto("alm_orden_ingreso_tipo",
                     "nom_tipo_ingreso", "cod_tipo_ingreso", "", "cod_tipo_ingreso", cboTipoIngresoAsignar, g_strConexion, -1)
        cboTipoIngresoMigrar.Items.Insert(0, New ItemData("", ""))
        cboTipoIngresoAsignar.Items.Insert(0, New ItemData("", ""))
    End Sub
    Friend Sub EliminarRepetidos()
        If dgvAsignar.RowCount = 0 Then
            Return
        End If
    End Sub
    ''' <summary>
    ''' Shows the target grid's row count in its article column header, e.g. three rows give
    ''' "Artículo (3)"; the move buttons call it after they change dgvAsignar.
    ''' </summary>
    Private Sub TituloExamen()
        If dgvAsignar.RowCount > 0 Then
            dgvAsignar.Columns("nom_articulo1").HeaderText = "Artículo (" & dgvAsignar.RowCount & ")"
        Else
            dgvAsignar.Columns("nom_articulo1").HeaderText = "Artículo"
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected source row to the target grid unless its cod_articulo is already there,
    ''' then renumbers numero_a from 1.
    ''' </summary>
    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        Dim a, b As Integer

        If dgvMigrar.RowCount = 0 Then Exit Sub
        ' Saving uses the target combo's selection, so moving is refused until a type is chosen
        ' there.
        If cboTipoIngresoAsignar.Text = "" Then
            MsgBox("Debe seleccionar el tipo de ingreso al que desea asigar los artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoIngresoAsignar.Focus()
            Exit Sub
        End If
        If dgvMigrar.RowCount > 0 Then
            For b = 0 To dgvAsignar.Rows.Count - 1
                ' Linear scan of the target grid by code; e.g. with 50 target rows a move compares
                ' up to 50 codes before it is allowed.
                If dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("cod_articulo").Value = dgvAsignar.Rows(b).Cells("cod_articulo1").Value Then
                    MsgBox("El artículo ya se encuentra asignado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    Exit Sub
                End If
            Next
        End If
        ' The added row is the last one, so RowCount - 1 addresses it.
        dgvAsignar.Rows.Add()
        With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
            .Cells("cod_articulo1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("cod_articulo").Value
            .Cells("nom_articulo1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("nom_articulo").Value
            .Cells("nom_tipo_ingreso1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("nom_tipo_ingreso").Value

            ' The source row is removed only after its three values are copied, because removing
            ' it moves CurrentRow to another row.
            dgvMigrar.Rows.RemoveAt(dgvMigrar.CurrentRow.Index)

            TituloExamen()
            ' Renumbering the whole grid keeps numero_a consecutive, e.g. rows numbered 1 and 2
            ' plus the new row give 1, 2, 3.
            For a = 0 To dgvAsignar.Rows.Count - 1
                dgvAsignar.Rows(a).Cells("numero_a").Value = a + 1
            Next
        End With
    End Sub
    ''' <summary>
    ''' Moves every source row to the target grid. With an empty target grid, all rows are copied in
    ''' order with numbers 1 to n and the source grid is cleared. Otherwise, each source row whose
    ''' code is not yet in the target is appended and marked by blanking its code. Rows already in
    ''' the target stay in the source grid.
    ''' </summary>
    Private Sub btnAsignarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarTodo.Click
        Dim a, b As Integer
        Dim encontrado As Boolean
        If dgvMigrar.RowCount = 0 Then Exit Sub
        If cboTipoIngresoAsignar.Text = "" Then
            MsgBox("Debe seleccionar el tipo de ingreso al que desea asigar los artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoIngresoAsignar.Focus()
            Exit Sub
        End If
        If dgvMigrar.RowCount > 0 Then
            If dgvAsignar.RowCount = 0 Then
                For a = 0 To dgvMigrar.Rows.Count - 1
                    dgvAsignar.Rows.Add()
                    With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
                        .Cells("numero_a").Value = a + 1
                        .Cells("cod_articulo1").Value = dgvMigrar("cod_articulo", a).Value
                        .Cells("nom_articulo1").Value = dgvMigrar("nom_articulo", a).Value
                        .Cells("nom_tipo_ingreso1").Value = dgvMigrar("nom_tipo_ingreso", a).Value
                    End With
                Next
                TituloExamen()
                ' Clearing the source grid here makes the following loop run zero times.
                dgvMigrar.RowCount = 0
            End If
            For b = 0 To dgvMigrar.Rows.Count - 1
                encontrado = False
                For a = 0 To dgvAsignar.RowCount - 1
                    If dgvAsignar.Rows(a).Cells("cod_articulo1").Value = dgvMigrar.Rows(b).Cells("cod_articulo").Value Then
                        encontrado = True
                        Exit For
                    End If
                Next
                If Not encontrado Then
                    dgvAsignar.Rows.Add()
                    With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
                        .Cells("cod_articulo1").Value = dgvMigrar("cod_articulo", b).Value
                        .Cells("nom_articulo1").Value = dgvMigrar("nom_articulo", b).Value
                        .Cells("nom_tipo_ingreso1").Value = dgvMigrar("nom_tipo_ingreso", b).Value
                    End With
                    ' A blank code marks the row for removal instead of removing it now, which
                    ' would shift the indexes that b is still walking.
                    dgvMigrar.Rows(b).Cells("cod_articulo").Value = ""
                End If
            Next
            TituloExamen()
            For a = 0 To dgvAsignar.Rows.Count - 1
                dgvAsignar.Rows(a).Cells("numero_a").Value = a + 1
            Next
        End If
        ' Walking backwards lets RemoveAt drop marked rows without skipping any; e.g. with rows 0
        ' and 1 both blank, removing 1 first leaves 0 still at index 0.
        For b = dgvMigrar.RowCount - 1 To 0 Step -1
            If dgvMigrar.Rows(b).Cells("cod_articulo").Value = "" Then
                dgvMigrar.Rows.RemoveAt(b)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes the selected target row out. If the source grid already holds that article, the row is
    ''' simply dropped and the numbering redone. Otherwise it is first appended to the source grid
    ''' and then dropped.
    ''' </summary>
    Private Sub btnRemover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemover.Click
        Dim a, b As Integer
        If dgvAsignar.RowCount = 0 Then Exit Sub
        If dgvAsignar.RowCount > 0 Then
            For a = 0 To dgvMigrar.Rows.Count - 1

                ' The match is by code only, so an article listed in the source under another type
                ' name still counts as present.
                If dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("cod_articulo1").Value = dgvMigrar.Rows(a).Cells("cod_articulo").Value Then
                    dgvAsignar.Rows.RemoveAt(dgvAsignar.CurrentRow.Index)
                    TituloExamen()
                    For b = 0 To dgvAsignar.Rows.Count - 1
                        dgvAsignar.Rows(b).Cells("numero_a").Value = b + 1
                    Next
                    Exit Sub
                End If
            Next


            ' Copies the row back with the same cell mapping as btnAsignar, reversed; numero_a has
            ' no counterpart in the source grid.
            dgvMigrar.Rows.Add()
            With dgvMigrar.Rows(dgvMigrar.RowCount - 1)

                .Cells("cod_articulo").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("cod_articulo1").Value
                .Cells("nom_articulo").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("nom_articulo1").Value
                .Cells("nom_tipo_ingreso").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("nom_tipo_ingreso1").Value

            End With

            dgvAsignar.Rows.RemoveAt(dgvAsignar.CurrentRow.Index)
            TituloExamen()
        End If
    End Sub
    ''' <summary>
    ''' Empties the target grid and returns to the source grid every article that the source does
    ''' not already hold. Each processed target row gets a blank cod_articulo1, whether it was
    ''' copied back or already present, so the reverse loop at the end removes all of them.
    ''' </summary>
    Private Sub btnRemoverTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoverTodo.Click
        Dim a, b As Integer
        Dim encontrado As Boolean
        If dgvAsignar.RowCount = 0 Then Exit Sub
        If dgvAsignar.RowCount > 0 Then
            If dgvMigrar.RowCount = 0 Then
                For a = 0 To dgvAsignar.Rows.Count - 1
                    dgvMigrar.Rows.Add()
                    With dgvMigrar.Rows(dgvMigrar.RowCount - 1)

                        .Cells("cod_articulo").Value = dgvAsignar("cod_articulo1", a).Value
                        .Cells("nom_articulo").Value = dgvAsignar("nom_articulo1", a).Value
                        .Cells("nom_tipo_ingreso").Value = dgvAsignar("nom_tipo_ingreso1", a).Value
                    End With
                Next
                TituloExamen()
                dgvMigrar.RowCount = 0
            End If
            For a = 0 To dgvAsignar.Rows.Count - 1
                encontrado = False

                For b = 0 To dgvMigrar.RowCount - 1
                    ' A match means the source already lists this article, so the row is only
                    ' marked and not copied, which avoids a duplicate in the source grid.
                    If dgvMigrar.Rows(b).Cells("cod_articulo").Value = dgvAsignar.Rows(a).Cells("cod_articulo1").Value Then
                        encontrado = True
                        Exit For
                    End If
                Next
                If encontrado Then
                    dgvAsignar.Rows(a).Cells("cod_articulo1").Value = ""
                Else
                    dgvMigrar.Rows.Add()
                    With dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                        .Cells("cod_articulo").Value = dgvAsignar("cod_articulo1", a).Value
                        .Cells("nom_articulo").Value = dgvAsignar("nom_articulo1", a).Value
                        .Cells("nom_tipo_ingreso").Value = dgvAsignar("nom_tipo_ingreso1", a).Value
                    End With
                    dgvAsignar.Rows(a).Cells("cod_articulo1").Value = ""
                End If
            Next
        End If

        ' Reverse order for the same reason as in btnAsignarTodo: removing from the end keeps the
        ' remaining indexes valid.
        For a = dgvAsignar.RowCount - 1 To 0 Step -1

            If dgvAsignar.Rows(a).Cells("cod_articulo1").Value = "" Then
                dgvAsignar.Rows.RemoveAt(a)

            End If
        Next
        TituloExamen()
    End Sub
    ''' <summary>
    ''' The toolbar ts is shared, so each activation shows it and adds this form's buttons. The
    ''' permission check here runs only once Shown has set m_blnMostrado. The first Activated is
    ''' raised before Shown, so it leaves that first check to Shown and the check is not done twice.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoIngreso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            If Not f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then
                Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the shared toolbar and disposes the form right after it closes, so this instance
    ''' cannot be shown again.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoIngreso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Dispose()
    End Sub
    ''' <summary>
    ''' Links every article in dgvAsignar to the selected target type inside one transaction on cn.
    ''' For each row it first looks up the article and type pair and inserts only when that pair is
    ''' absent; e.g. three rows, one already stored, give two inserts. The debit and credit columns
    ''' are inserted as empty strings. An exception leaves the transaction open for
    ''' tsmGuardar_Click's handler to undo.
    ''' </summary>
    Private Sub GuardarConceptoMigrar()
        Dim m As Integer
        Dim encontrado As Boolean
        Dim strTipoIngreso As String
        Dim strArticulo As String
        g_Transaccion = cn.BeginTransaction()

        For m = 0 To dgvAsignar.RowCount - 1
            encontrado = False
            ' Appending "" turns a missing ItemData or cell value into an empty string instead of
            ' Nothing.
            strTipoIngreso = cboTipoIngresoAsignar.Items(cboTipoIngresoAsignar.SelectedIndex).ItemData & ""
            strArticulo = dgvAsignar.Rows(m).Cells("cod_articulo1").Value & ""
            Using cmdBuscar As New SqlClient.SqlCommand("SELECT cod_tipo_ingreso FROM alm_articulo_orden_ingreso_tipo_contabilidad " &
                                             "WHERE cod_articulo=@cod_articulo and cod_tipo_ingreso=@cod_tipo_ingreso", cn, g_Transaccion)
                cmdBuscar.Parameters.AddWithValue("@cod_articulo", strArticulo)
                cmdBuscar.Parameters.AddWithValue("@cod_tipo_ingreso", strTipoIngreso)
                ' The reader's Using block closes it before the insert runs; a SqlClient
                ' connection without MARS cannot execute another command while a reader is open on
                ' it.
                Using dr As SqlClient.SqlDataReader = cmdBuscar.ExecuteReader()
                    If dr.Read() Then
                        encontrado = True
                    End If
                End Using
            End Using
            If Not encontrado Then
                Using cmdInsertar As New SqlClient.SqlCommand("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad (ide_registro, cod_tipo_ingreso, cod_articulo, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) " &
                                                   "VALUES (@ide_registro, @cod_tipo_ingreso, @cod_articulo, @debito_codigo, @debito_cuenta, @credito_codigo, @credito_cuenta)", cn, g_Transaccion)
                    ' f_strMaximoMas1 gets the same connection and transaction as the insert, so
                    ' its call runs inside this unit of work.
                    cmdInsertar.Parameters.AddWithValue("@ide_registro", f_strMaximoMas1("alm_articulo_orden_ingreso_tipo_contabilidad", "ide_registro", cn, g_Transaccion) & "")
                    cmdInsertar.Parameters.AddWithValue("@cod_tipo_ingreso", strTipoIngreso)
                    cmdInsertar.Parameters.AddWithValue("@cod_articulo", strArticulo)
                    cmdInsertar.Parameters.AddWithValue("@debito_codigo", "")
                    cmdInsertar.Parameters.AddWithValue("@debito_cuenta", "")
                    cmdInsertar.Parameters.AddWithValue("@credito_codigo", "")
                    cmdInsertar.Parameters.AddWithValue("@credito_cuenta", "")
                    cmdInsertar.ExecuteNonQuery()
                End Using
            End If
        Next
        ' Commit is reached only when every row succeeds; an earlier exception skips it.
        g_Transaccion.Commit()
    End Sub
    ''' <summary>
    ''' Runs the first permission check; setting m_blnMostrado afterwards enables the same check on
    ''' later activations.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoIngreso_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then
            Close()
        End If
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' The image lookups run under On Error Resume Next, so a missing image leaves a button without
    ''' one instead of stopping the load.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoIngreso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscarAsignar.Image = frmImg.img.Images("buscar")
        btnBuscarMigrar.Image = frmImg.img.Images("buscar")
        On Error GoTo 0
        With dgvMigrar
            ' Rows are filled cell by cell through column names, so automatic column generation is
            ' turned off on both grids.
            .AutoGenerateColumns = False
        End With
        With dgvAsignar
            .AutoGenerateColumns = False
        End With
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarMigrar.Click
        LlenarArticuloMigrar()
    End Sub
    Private Sub frmArticuloMigrarTipoIngreso_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub
    Private Sub frmArticuloMigrarTipoIngreso_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' With Visible True it adds Guardar, a separator and Cerrar to the shared toolbar ts and wires
    ''' them to the same handlers as the menu items. With False it disposes toolbar items by name.
    ''' On Error Resume Next skips names that are not on the toolbar, because disposing a missing
    ''' item raises an error. Activated and Deactivate pair these calls, so the buttons do not pile
    ''' up.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then

                tsb = New ToolStripButton
                ' This Name must match the removal list below, which finds the items by name.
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
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

                tsmCerrar.Image = frmImg.img.Images("cerrar")

            Else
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
            ' Set on both the show and hide paths, so the Salir menu item keeps its image either
            ' way.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Validates, asks for confirmation, saves and then clears both grids. The grids are cleared
    ''' only when GuardarConceptoMigrar returns without error. An error jumps to Err_Guardar, which
    ''' undoes g_Transaccion when f_blnError returns True, and the grids keep their rows.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmGuardar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo Err_Guardar
        Me.GuardarConceptoMigrar()
        dgvMigrar.RowCount = 0
        dgvAsignar.RowCount = 0
        Exit Sub
Err_Guardar:
        If f_blnError() Then
            DeshacerTransaccion(g_Transaccion)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' A blank target type stops the search, since the query filters on that type's code.
    ''' </summary>
    Private Sub btnBuscarAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarAsignar.Click
        If cboTipoIngresoAsignar.Text = "" Then
            Exit Sub
        End If
        LlenarArticuloAsignar()
    End Sub
    ''' <summary>
    ''' Reloads dgvAsignar with the stored links for the selected target type, filtered by a code
    ''' prefix or a name prefix depending on the radio button. Quotes in the typed text are doubled
    ''' so they stay inside the SQL literal, e.g. a'b becomes a''b. An empty text gives LIKE '%' and
    ''' so lists every article of that type.
    ''' </summary>
    Private Sub LlenarArticuloAsignar()
        If dgvAsignar.RowCount > 0 Then dgvAsignar.RowCount = 0
        m_strSQL = "SELECT * FROM view_alm_articulo_orden_ingreso_tipo_contabilidad "

        Cursor.Current = Cursors.WaitCursor
        If cboTipoIngresoAsignar.Text <> "" Then
            If rbtCodigoAsignar.Checked Then
                ' E.g. code text AB builds cod_articulo LIKE 'AB%' plus an equality on the type
                ' code taken from the selected item's ItemData.
                m_strSQL = m_strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigoAsignar.Text, "'", "''") & "%' and cod_tipo_ingreso='" & cboTipoIngresoAsignar.Items(cboTipoIngresoAsignar.SelectedIndex).ItemData & "'"
            ElseIf rbtConceptoAsignar.Checked Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticuloAsignar.Text, "'", "''") & "%' and cod_tipo_ingreso='" & cboTipoIngresoAsignar.Items(cboTipoIngresoAsignar.SelectedIndex).ItemData & "'"
            End If
        End If
        Dim a As Integer
        Dim dt As DataTable = f_dtDataTable(m_strSQL, g_strConexion)
        If dt.Rows.Count > 0 Then
            For a = 0 To dt.Rows.Count - 1
                dgvAsignar.Rows.Add()
                With dgvAsignar.Rows(dgvAsignar.RowCount - 1)

                    .Cells("cod_articulo1").Value = dt.Rows(a).Item("cod_articulo")
                    .Cells("nom_articulo1").Value = dt.Rows(a).Item("nom_articulo")
                    .Cells("nom_tipo_ingreso1").Value = dt.Rows(a).Item("nom_tipo_ingreso")
                End With
            Next
        Else
            dgvAsignar.RowCount = 0
        End If
        Cursor.Current = Cursors.Arrow
        If f_blnError() Then Exit Sub
    End Sub
    ''' <summary>
    ''' Exit Function returns the default False, so only reaching the end returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboTipoIngresoAsignar.Text = "" Then
            MsgBox("Debe seleccionar el tipo de ingreso a asignar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoIngresoAsignar.Focus() : Exit Function
        End If
        If dgvAsignar.RowCount = 0 Then
            MsgBox("Debe ingresar por lo menos un artículo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Function
        End If
        Return True
    End Function
    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub
    ''' <summary>
    ''' Both radio handlers call this, so the code box and the name box are updated together from
    ''' the current Checked states.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtCodigo.Checked, , "Vacio", "Vacio")
        ActDes(txtArticulo, rbtConcepto.Checked, , "Vacio", "Vacio")
    End Sub
    Private Sub rbtConcepto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtConcepto.CheckedChanged
        ActivarObjetos()
    End Sub
    ''' <summary>
    ''' Fills the source grid. With a source type chosen, it reads that type's stored links from the
    ''' view. With the blank type, it reads every article from alm_articulo. Both queries sort by
    ''' nom_articulo and use the same prefix filters and quote doubling as LlenarArticuloAsignar.
    ''' </summary>
    Private Sub LlenarArticuloMigrar()

        Cursor.Current = Cursors.WaitCursor
        If dgvMigrar.RowCount > 0 Then dgvMigrar.RowCount = 0
        If cboTipoIngresoMigrar.Text <> "" Then
            m_strSQL = "SELECT * FROM view_alm_articulo_orden_ingreso_tipo_contabilidad "
            If rbtCodigo.Checked Then
                m_strSQL = m_strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' and cod_tipo_ingreso='" & cboTipoIngresoMigrar.Items(cboTipoIngresoMigrar.SelectedIndex).ItemData & "' " & "ORDER BY nom_articulo"
            ElseIf rbtConcepto.Checked Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & "%' and cod_tipo_ingreso='" & cboTipoIngresoMigrar.Items(cboTipoIngresoMigrar.SelectedIndex).ItemData & "' " & "ORDER BY nom_articulo"
            End If
            Dim a As Integer
            Dim dt As DataTable = f_dtDataTable(m_strSQL, g_strConexion)
            If dt.Rows.Count > 0 Then
                For a = 0 To dt.Rows.Count - 1

                    dgvMigrar.Rows.Add()
                    With dgvMigrar.Rows(dgvMigrar.RowCount - 1)

                        .Cells("cod_articulo").Value = dt.Rows(a).Item("cod_articulo")
                        .Cells("nom_articulo").Value = dt.Rows(a).Item("nom_articulo")
                        .Cells("nom_tipo_ingreso").Value = dt.Rows(a).Item("nom_tipo_ingreso")
                    End With
                Next
            Else
                dgvMigrar.RowCount = 0
            End If
        Else

            m_strSQL = "SELECT * FROM alm_articulo "
            If rbtCodigo.Checked Then
                m_strSQL = m_strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%'" & "ORDER BY nom_articulo"
            ElseIf rbtConcepto.Checked Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & "%'" & "ORDER BY nom_articulo"
            End If
            Dim dt As DataTable = f_dtDataTable(m_strSQL, g_strConexion)
            Dim a As Integer
            If dt.Rows.Count > 0 Then
                For a = 0 To dt.Rows.Count - 1

                    dgvMigrar.Rows.Add()
                    With dgvMigrar.Rows(dgvMigrar.RowCount - 1)

                        .Cells("cod_articulo").Value = dt.Rows(a).Item("cod_articulo")
                        .Cells("nom_articulo").Value = dt.Rows(a).Item("nom_articulo")
                        ' Rows from alm_articulo carry no type, so the type column is set to an
                        ' empty string rather than left unset.
                        .Cells("nom_tipo_ingreso").Value = ""
                    End With
                Next
            Else
                dgvMigrar.RowCount = 0
            End If
        End If
        Cursor.Current = Cursors.Arrow
        If f_blnError() Then Exit Sub
    End Sub
    Private Sub rbtCodigoAsignar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigoAsignar.CheckedChanged
        ActivarObjetosAsignar()
    End Sub
    ''' <summary>
    ''' Does the same as ActivarObjetos for the target-side search boxes.
    ''' </summary>
    Private Sub ActivarObjetosAsignar()
        ActDes(txtCodigoAsignar, rbtCodigoAsignar.Checked, , "Vacio", "Vacio")
        ActDes(txtArticuloAsignar, rbtConceptoAsignar.Checked, , "Vacio", "Vacio")
    End Sub

    Private Sub rbtConceptoAsignar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtConceptoAsignar.CheckedChanged
        ActivarObjetosAsignar()
    End Sub

    ''' <summary>
    ''' Choosing a target type reloads its stored links at once; picking the blank first item leaves
    ''' the grid as it is.
    ''' </summary>
    Private Sub cboTipoIngresoAsignar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoIngresoAsignar.SelectedIndexChanged
        If cboTipoIngresoAsignar.Text = "" Then
            Exit Sub
        End If
        LlenarArticuloAsignar()
    End Sub


#End Region
End Class
