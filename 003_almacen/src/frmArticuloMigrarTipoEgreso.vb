' Lets the user gather articles in one grid (dgvMigrar) and move them into a second grid
' (dgvAsignar), then links every article in the second grid to the exit-order type chosen in
' cboTipoEgresoAsignar. LlenarArticuloMigrar fills the left grid with the articles already linked
' to the type in cboTipoEgresoMigrar, or with all articles when that combo is blank.
' LlenarArticuloAsignar preloads the right grid with the target type's current links. The four
' move buttons match rows on the article code and never add a code the target grid already holds.
' Saving runs tsmGuardar_Click, then f_blnDatosCorrectos, then GuardarConceptoMigrar, which
' inserts the missing links in one transaction and empties both grids once it succeeds.
Imports SySFuncionesSql.SqlS
Public Class frmArticuloMigrarTipoEgreso
    Private m_strSQL As String
    ''' <summary>
    ''' Holds whichever toolbar button VisibleMenu created last; each new button replaces the
    ''' reference, and the buttons are found again only by name on the ts strip.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Stays False until the Shown handler has run its own permission check, so that Activated
    ''' repeats the check only on later activations.
    ''' </summary>
    Private m_blnMostrado As Boolean

    ''' <summary>
    ''' Both combos are loaded from alm_orden_egreso_tipo, with the display name as text and
    ''' cod_tipo_egreso as ItemData.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "", "cod_tipo_egreso", cboTipoEgresoMigrar, g_strConexion, -1)
        LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "", "cod_tipo_egreso", cboTipoEgresoAsignar, g_strConexion, -1)
        ' The blank entry at index 0 gives each combo an empty Text state: for the Migrar combo it
        ' switches the search to every article, and for the Asignar combo it blocks assigning,
        ' loading and saving.
        cboTipoEgresoMigrar.Items.Insert(0, New ItemData("", ""))
        cboTipoEgresoAsignar.Items.Insert(0, New ItemData("", ""))
    End Sub

    Friend Sub EliminarRepetidos()
        If dgvAsignar.RowCount = 0 Then Exit Sub

    End Sub
    ''' <summary>
    ''' Puts the row count of the right grid in its article column header, so 3 rows give "Artículo
    ''' (3)" and an empty grid shows just "Artículo".
    ''' </summary>
    Private Sub TituloExamen()
        If dgvAsignar.RowCount > 0 Then
            dgvAsignar.Columns("nom_articulo1").HeaderText = "Artículo (" & dgvAsignar.RowCount & ")"
        Else
            dgvAsignar.Columns("nom_articulo1").HeaderText = "Artículo"
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row of the left grid to the right grid, but only after checking that a
    ''' target type is selected and that the article code is not already on the right.
    ''' </summary>
    Private Sub btnAsignar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        Dim intFila, intFilaM As Integer
        If dgvMigrar.RowCount = 0 Then Exit Sub
        If cboTipoEgresoAsignar.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso al que desea asigar los artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoEgresoAsignar.Focus()
            Exit Sub
        End If
        If dgvMigrar.RowCount > 0 Then
            'Verificar que no exista el artículo
            For intFilaM = 0 To dgvAsignar.Rows.Count - 1
                ' A linear scan of every right-grid row against the current left-grid row's code;
                ' a match shows a message and leaves both grids unchanged.
                If dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("cod_articulo").Value = _
                dgvAsignar.Rows(intFilaM).Cells("cod_articulo1").Value Then
                    MsgBox("El artículo ya se encuentra asignado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    Exit Sub
                End If
            Next
        End If

        ' The new row goes at the end of the right grid. Its code, name and current type name are
        ' copied before the source row is removed, because CurrentRow moves once that row is gone.
        dgvAsignar.Rows.Add()
        With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
            .Cells("cod_articulo1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("cod_articulo").Value
            .Cells("nom_articulo1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("nom_articulo").Value
            .Cells("nom_tipo_egreso1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("nom_tipo_egreso").Value
        End With
        dgvMigrar.Rows.RemoveAt(dgvMigrar.CurrentRow.Index)
        TituloExamen()
        'Enumerar dgv Examen
        For intFila = 0 To dgvAsignar.Rows.Count - 1
            dgvAsignar.Rows(intFila).Cells("numero_a").Value = intFila + 1
        Next
    End Sub

    ''' <summary>
    ''' Moves every left-grid row to the right grid and skips codes that are already on the right;
    ''' those rows stay on the left.
    ''' </summary>
    Private Sub btnAsignarTodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignarTodo.Click
        Dim intFila, intFilaM As Integer
        Dim blnEncontro As Boolean
        If dgvMigrar.RowCount = 0 Then Exit Sub
        If cboTipoEgresoAsignar.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso al que desea asigar los artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoEgresoAsignar.Focus()
            Exit Sub
        End If
        If dgvMigrar.RowCount > 0 Then
            ' When the right grid is empty, no duplicate check is needed: every row is copied in
            ' order with its number and the left grid is emptied in one step, so the loop below
            ' finds no rows.
            If dgvAsignar.RowCount = 0 Then
                For intFilaM = 0 To dgvMigrar.Rows.Count - 1
                    dgvAsignar.Rows.Add()
                    With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
                        .Cells("numero_a").Value = intFilaM + 1
                        .Cells("cod_articulo1").Value = dgvMigrar("cod_articulo", intFilaM).Value
                        .Cells("nom_articulo1").Value = dgvMigrar("nom_articulo", intFilaM).Value
                        .Cells("nom_tipo_egreso1").Value = dgvMigrar("nom_tipo_egreso", intFilaM).Value
                    End With
                Next
                TituloExamen()
                dgvMigrar.RowCount = 0
            End If
            ' Otherwise each left row is looked up by code in the right grid with a nested scan.
            For intFilaM = 0 To dgvMigrar.Rows.Count - 1
                blnEncontro = False
                For intFila = 0 To dgvAsignar.RowCount - 1
                    If dgvAsignar.Rows(intFila).Cells("cod_articulo1").Value = dgvMigrar.Rows(intFilaM).Cells("cod_articulo").Value Then
                        blnEncontro = True
                        Exit For
                    End If
                Next
                ' A code already assigned keeps its row on the left untouched and is not blanked,
                ' so the cleanup pass below keeps it.
                If blnEncontro = True Then GoTo siguiente

                dgvAsignar.Rows.Add()
                With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
                    .Cells("cod_articulo1").Value = dgvMigrar("cod_articulo", intFilaM).Value
                    .Cells("nom_articulo1").Value = dgvMigrar("nom_articulo", intFilaM).Value
                    .Cells("nom_tipo_egreso1").Value = dgvMigrar("nom_tipo_egreso", intFilaM).Value
                End With
                ' Blanking the code marks the row as moved; rows are not removed inside this loop
                ' because that would shift the indexes intFilaM still has to visit.
                dgvMigrar.Rows(intFilaM).Cells("cod_articulo").Value = ""
siguiente:
            Next
        End If
        'Eliminar filas si cod_articulo está vacío
        For intFilaM = dgvMigrar.RowCount - 1 To 0 Step -1
            ' Runs from the last row to the first, so removing a row never shifts a row that has
            ' not been checked yet. With 4 rows, indexes 3, 2, 1 and 0 are visited in that order.
            If dgvMigrar.Rows(intFilaM).Cells("cod_articulo").Value = "" Then dgvMigrar.Rows.RemoveAt(intFilaM)
        Next
        TituloExamen()
        For intFila = 0 To dgvAsignar.Rows.Count - 1
            dgvAsignar.Rows(intFila).Cells("numero_a").Value = intFila + 1
        Next
    End Sub

    ''' <summary>
    ''' Takes the current right-grid row off the right grid. If its code is already in the left
    ''' grid, the row is only deleted; otherwise it is copied back to the end of the left grid
    ''' first.
    ''' </summary>
    Private Sub btnRemover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemover.Click
        If dgvAsignar.RowCount = 0 Then Exit Sub
        If dgvAsignar.RowCount > 0 Then
            Dim intFilaM As Integer
            For intFilaM = 0 To dgvMigrar.Rows.Count - 1
                If dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("cod_articulo1").Value = _
                dgvMigrar.Rows(intFilaM).Cells("cod_articulo").Value Then
                    ' The article is already listed on the left, so copying it back would
                    ' duplicate it; the row is just dropped from the right grid.
                    dgvAsignar.Rows.RemoveAt(dgvAsignar.CurrentRow.Index)
                    Exit Sub
                End If
            Next
            dgvMigrar.Rows.Add()
            With dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                .Cells("cod_articulo").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("cod_articulo1").Value
                .Cells("nom_articulo").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("nom_articulo1").Value
                .Cells("nom_tipo_egreso").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells("nom_tipo_egreso1").Value
            End With
            ' The values were copied from CurrentRow before this removal, because the removal
            ' changes which row is current.
            dgvAsignar.Rows.RemoveAt(dgvAsignar.CurrentRow.Index)
            TituloExamen()
        End If
    End Sub

    ''' <summary>
    ''' Empties the right grid, putting back on the left the codes the left grid does not already
    ''' hold.
    ''' </summary>
    Private Sub btnRemoverTodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoverTodo.Click
        If dgvAsignar.RowCount = 0 Then Exit Sub
        Dim intFila, intFilaM As Integer
        Dim blnEncontro As Boolean
        If dgvAsignar.RowCount > 0 Then
            If dgvMigrar.RowCount = 0 Then
                For intFilaM = 0 To dgvAsignar.Rows.Count - 1
                    dgvMigrar.Rows.Add()
                    With dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                        .Cells("cod_articulo").Value = dgvAsignar("cod_articulo1", intFilaM).Value
                        .Cells("nom_articulo").Value = dgvAsignar("nom_articulo1", intFilaM).Value
                        .Cells("nom_tipo_egreso").Value = dgvAsignar("nom_tipo_egreso1", intFilaM).Value
                    End With
                Next
                TituloExamen()
                dgvMigrar.RowCount = 0
            End If
            ' Every right-grid row ends up with a blank code in both branches: a code found on the
            ' left is blanked without copying, and any other code is copied to the left and then
            ' blanked.
            For intFilaM = 0 To dgvAsignar.Rows.Count - 1
                blnEncontro = False
                For intFila = 0 To dgvMigrar.RowCount - 1
                    If dgvMigrar.Rows(intFila).Cells("cod_articulo").Value = dgvAsignar.Rows(intFilaM).Cells("cod_articulo1").Value Then
                        blnEncontro = True
                        Exit For
                    End If
                Next
                If blnEncontro = True Then
                    dgvAsignar.Rows(intFilaM).Cells("cod_articulo1").Value = ""
                    GoTo siguiente
                End If
                dgvMigrar.Rows.Add()
                With dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                    .Cells("cod_articulo").Value = dgvAsignar("cod_articulo1", intFilaM).Value
                    .Cells("nom_articulo").Value = dgvAsignar("nom_articulo1", intFilaM).Value
                    .Cells("nom_tipo_egreso").Value = dgvAsignar("nom_tipo_egreso1", intFilaM).Value
                End With
                ' The blank code marks the row for the backward removal pass, which then takes out
                ' every right-grid row.
                dgvAsignar.Rows(intFilaM).Cells("cod_articulo1").Value = ""
siguiente:
            Next
        End If
        'Eliminar filas si cod_articulo1 está vacío
        For intFilaM = dgvAsignar.RowCount - 1 To 0 Step -1
            ' Removal goes from the last index down, so indexes still to visit stay valid while
            ' rows are deleted.
            If dgvAsignar.Rows(intFilaM).Cells("cod_articulo1").Value = "" Then dgvAsignar.Rows.RemoveAt(intFilaM)
        Next
        TituloExamen()
    End Sub
    ''' <summary>
    ''' The form's toolbar buttons are rebuilt on every activation.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoEgreso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True : VisibleMenu()
        ' Before the first Shown event the check is left to the Shown handler; after that, each
        ' reactivation checks the select permission again and closes the form when it is missing.
        If Not m_blnMostrado Then Exit Sub
        If Not f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar strip is hidden when this form closes.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoEgreso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' For each right-grid row, inserts an article-to-type link for the selected target type unless
    ''' one already exists. The debit and credit code and account columns are left as empty strings.
    ''' </summary>
    Private Sub GuardarConceptoMigrar()
        'Iniciar transacción
        g_Transaccion = cn.BeginTransaction
        Dim intFila As Integer
        Dim blnActualizar As Boolean

        ' Each article code is checked together with the target type's ItemData. An article
        ' already linked to this type is skipped, so saving the same grid twice adds no duplicate
        ' rows.
        For intFila = 0 To dgvAsignar.RowCount - 1
            blnActualizar = False
            'verificar que el registro no existe
            If f_blnEncontrado("alm_articulo_orden_egreso_tipo_contabilidad", "cod_articulo='" & _
            f_strLiteral(dgvAsignar.Rows(intFila).Cells("cod_articulo1").Value) & "' and " & _
            "cod_tipo_egreso='" & f_strLiteral(cboTipoEgresoAsignar.Items(cboTipoEgresoAsignar.SelectedIndex).ItemData) & "'", _
            "cod_tipo_egreso", cn, g_Transaccion) = True Then
                ' A link for this article and type already exists, so no row is inserted for it.
                blnActualizar = True
            End If
            ' ide_registro is computed by f_strMaximoMas1 on the same connection and transaction,
            ' just before each insert, so rows inserted earlier in this loop are counted.
            If blnActualizar = False Then
                'Guardar recaudo
                f_intSQL("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad " & _
                "(ide_registro, cod_tipo_egreso, cod_articulo, debito_codigo, debito_cuenta, " & _
                "credito_codigo, credito_cuenta) " & _
                "VALUES ('" & _
                f_strLiteral(f_strMaximoMas1("alm_articulo_orden_egreso_tipo_contabilidad", "ide_registro", cn, g_Transaccion)) & "','" & _
                f_strLiteral(cboTipoEgresoAsignar.Items(cboTipoEgresoAsignar.SelectedIndex).ItemData) & "','" & _
                f_strLiteral(dgvAsignar.Rows(intFila).Cells("cod_articulo1").Value) & "','" & _
                "" & "','" & _
                "" & "','" & _
                "" & "','" & _
                "" & "')" _
                , cn, g_Transaccion)
            End If
        Next
        ' The commit runs only after every row has been handled; an error raised earlier jumps out
        ' to tsmGuardar_Click's Salir label before this line.
        g_Transaccion.Commit()
    End Sub

    ''' <summary>
    ''' Turns a cell or ItemData value into text and doubles each single quote, so O'Neil becomes
    ''' O''Neil inside a quoted SQL literal; Convert.ToString turns Nothing and DBNull into an empty
    ''' string.
    ''' </summary>
    Private Function f_strLiteral(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' First permission check. The form is then maximized and m_blnMostrado is set, which turns on
    ''' the checks in the Activated handler.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoEgreso_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frmArticuloMigrarTipoEgreso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Error trapping covers only the two image lookups, so a missing image leaves its button
        ' without an image and Load still continues.
        On Error Resume Next
        btnBuscarAsignar.Image = frmImg.img.Images("buscar")
        btnBuscarMigrar.Image = frmImg.img.Images("buscar")
        On Error GoTo 0
        ' With AutoGenerateColumns off, both grids keep only their designer columns, which the
        ' code fills by name (cod_articulo, nom_articulo1 and so on).
        With dgvMigrar
            .AutoGenerateColumns = False
        End With
        With dgvAsignar
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarMigrar.Click
        LlenarArticuloMigrar()
    End Sub

    ''' <summary>
    ''' Takes this form's buttons off the shared strip so the next active form can add its own.
    ''' </summary>
    Private Sub frmArticuloMigrarTipoEgreso_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmArticuloMigrarTipoEgreso_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Adds this form's Guardar and Cerrar buttons (with a separator) to ts when Visible is True,
    ''' and when it is False disposes items found by name.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Error trapping stays on for the whole routine, so an item name that is not on the strip
        ' (the Else branch lists names this form never adds) raises an error that is skipped and
        ' the next line runs.
        On Error Resume Next

        With ts
            If Visible Then
                'Bottones
                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Image = frmImg.img.Images("guardar")
                AddHandler tsb.Click, AddressOf tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = frmImg.img.Images("guardar")
                'Separador
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'Bottones
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else
                ' Items is looked up by Name, which is why the buttons above are given fixed names
                ' such as tsbGuardar and tsbSep2.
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
        End With
        tsmSalir.Image = frmImg.img.Images("salir")
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saving needs valid input and a Yes to the confirmation; answering No or failing validation
    ''' leaves the grids and the database untouched.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) _
                = MsgBoxResult.No Then Exit Sub

        ' Any error in GuardarConceptoMigrar jumps to Salir and skips clearing the grids, so the
        ' user's selection stays on screen.
        On Error GoTo Salir
        GuardarConceptoMigrar()

        ' Both grids are emptied only after a save with no error.
        dgvMigrar.RowCount = 0
        dgvAsignar.RowCount = 0
' Both the success path and the error path reach this line. DeshacerTransaccion is called on
' g_Transaccion only when pg.f_blnError() returns True.
Salir:
        If pg.f_blnError() Then DeshacerTransaccion(g_Transaccion)
    End Sub
    Private Sub btnBuscarAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarAsignar.Click
        If cboTipoEgresoAsignar.Text <> "" Then LlenarArticuloAsignar()
    End Sub
    ''' <summary>
    ''' Refills the right grid from the view with the links the target type already has, filtered by
    ''' code or by name prefix.
    ''' </summary>
    Private Sub LlenarArticuloAsignar()
        Dim intFila As Integer
        Dim dtTable As DataTable
        Dim strSQL As String

        ' Clearing first means a reload replaces the grid instead of adding to it; rows moved in
        ' by hand and not yet saved are lost.
        If dgvAsignar.RowCount > 0 Then dgvAsignar.RowCount = 0
        strSQL = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad "

        Cursor.Current = Cursors.WaitCursor

        ' The prefix filter uses LIKE with a trailing %, so "AB" in txtCodigoAsignar matches codes
        ' AB01 and ABX. The type condition always uses the selected item's ItemData, not the text
        ' shown.
        If cboTipoEgresoAsignar.Text <> "" Then
            If rbtCodigoAsignar.Checked = True Then
                strSQL = strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigoAsignar.Text, "'", "''") & "%' and " & _
                "cod_tipo_egreso='" & f_strLiteral(cboTipoEgresoAsignar.Items(cboTipoEgresoAsignar.SelectedIndex).ItemData) & "'"
            ElseIf rbtConceptoAsignar.Checked = True Then
                strSQL = strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticuloAsignar.Text, "'", "''") & "%' and " & _
                "cod_tipo_egreso='" & f_strLiteral(cboTipoEgresoAsignar.Items(cboTipoEgresoAsignar.SelectedIndex).ItemData) & "'"
            End If
        End If
        ' The query sets no ORDER BY, unlike LlenarArticuloMigrar, so rows come in whatever order
        ' the view returns them.
        dtTable = f_dtDataTable(strSQL, g_strConexion)
        If dtTable.Rows.Count > 0 Then
            For intFila = 0 To dtTable.Rows.Count - 1
                With dgvAsignar
                    .Rows.Add()
                    With dgvAsignar.Rows(dgvAsignar.RowCount - 1)
                        .Cells("cod_articulo1").Value = dtTable.Rows(intFila)("cod_articulo")
                        .Cells("nom_articulo1").Value = dtTable.Rows(intFila)("nom_articulo")
                        .Cells("nom_tipo_egreso1").Value = dtTable.Rows(intFila)("nom_tipo_egreso")
                    End With
                End With
            Next
        Else
            dgvAsignar.RowCount = 0
        End If
        Cursor.Current = Cursors.Arrow
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Returns False (the default for a Function that exits without a value) after showing a
    ''' message when no target type is selected or the right grid is empty; otherwise returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboTipoEgresoAsignar.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso a asignar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoEgresoAsignar.Focus() : Exit Function
        End If

        If dgvAsignar.RowCount = 0 Then
            MsgBox("Debe ingresar por lo menos un artículo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Function
        End If

        Return True
    End Function

    Private Sub rbtCodigo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub
    ''' <summary>
    ''' Enables only the search text box that matches the checked radio button for the left grid.
    ''' </summary>
    Private Sub ActivarObjetos()
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtArticulo, rbtConcepto.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub rbtConcepto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtConcepto.CheckedChanged
        ActivarObjetos()
    End Sub
    ''' <summary>
    ''' Fills the left grid. With a source type selected, it shows that type's current links from
    ''' the view; with the blank entry, it shows every article from alm_articulo, with no type name.
    ''' </summary>
    Private Sub LlenarArticuloMigrar()
        Dim intFila As Integer
        Dim dtTable As DataTable
        Dim strSQL As String

        Cursor.Current = Cursors.WaitCursor
        ' The grid is cleared before each search, so results never pile up across searches.
        If dgvMigrar.RowCount > 0 Then dgvMigrar.RowCount = 0
        ' The blank first entry added in the constructor makes Text empty, which sends the search
        ' to the Else branch that lists all articles.
        If cboTipoEgresoMigrar.Text <> "" Then
            strSQL = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad "
            If rbtCodigo.Checked = True Then
                ' Both branches match on a prefix, so "TOR" in txtArticulo becomes nom_articulo
                ' LIKE 'TOR%'. Results are sorted by article name.
                strSQL = strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' and " & _
                "cod_tipo_egreso='" & f_strLiteral(cboTipoEgresoMigrar.Items(cboTipoEgresoMigrar.SelectedIndex).ItemData) & "' " & _
                "ORDER BY nom_articulo"
            ElseIf rbtConcepto.Checked = True Then
                strSQL = strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & "%' and " & _
                "cod_tipo_egreso='" & f_strLiteral(cboTipoEgresoMigrar.Items(cboTipoEgresoMigrar.SelectedIndex).ItemData) & "' " & _
                "ORDER BY nom_articulo"
            End If
            dtTable = f_dtDataTable(strSQL, g_strConexion)
            If dtTable.Rows.Count > 0 Then
                For intFila = 0 To dtTable.Rows.Count - 1
                    With dgvMigrar
                        .Rows.Add()
                        With dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                            .Cells("cod_articulo").Value = dtTable.Rows(intFila)("cod_articulo")
                            .Cells("nom_articulo").Value = dtTable.Rows(intFila)("nom_articulo")
                            .Cells("nom_tipo_egreso").Value = dtTable.Rows(intFila)("nom_tipo_egreso")
                        End With
                    End With
                Next
            Else
                dgvMigrar.RowCount = 0
            End If
        Else
            ' With no source type chosen, the search reads the article table directly, so articles
            ' with no link to any type also appear.
            strSQL = "SELECT * FROM alm_articulo "
            If rbtCodigo.Checked = True Then
                strSQL = strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%'" & _
                "ORDER BY nom_articulo"
            ElseIf rbtConcepto.Checked = True Then
                strSQL = strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & "%'" & _
                "ORDER BY nom_articulo"
            End If
            dtTable = f_dtDataTable(strSQL, g_strConexion)
            If dtTable.Rows.Count > 0 Then
                For intFila = 0 To dtTable.Rows.Count - 1
                    With dgvMigrar
                        .Rows.Add()
                        With dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                            .Cells("cod_articulo").Value = dtTable.Rows(intFila)("cod_articulo")
                            .Cells("nom_articulo").Value = dtTable.Rows(intFila)("nom_articulo")
                            ' An empty type name marks that the row came from the article table
                            ' rather than from an existing link.
                            .Cells("nom_tipo_egreso").Value = ""
                        End With
                    End With
                Next
            Else
                dgvMigrar.RowCount = 0
            End If

        End If
        Cursor.Current = Cursors.Arrow
        pg.f_blnError()
    End Sub

    Private Sub rbtCodigoAsignar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigoAsignar.CheckedChanged
        ActivarObjetosAsignar()
    End Sub

    ''' <summary>
    ''' Does the same job as ActivarObjetos for the right grid's search text boxes.
    ''' </summary>
    Private Sub ActivarObjetosAsignar()
        pg.ActDes(txtCodigoAsignar, rbtCodigoAsignar.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtArticuloAsignar, rbtConceptoAsignar.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtConceptoAsignar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtConceptoAsignar.CheckedChanged
        ActivarObjetosAsignar()
    End Sub

    ''' <summary>
    ''' Choosing a target type reloads the right grid with that type's existing links at once;
    ''' choosing the blank entry leaves the grid as it is.
    ''' </summary>
    Private Sub cboTipoEgresoAsignar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoEgresoAsignar.SelectedIndexChanged
        If cboTipoEgresoAsignar.Text <> "" Then LlenarArticuloAsignar()
    End Sub

End Class
