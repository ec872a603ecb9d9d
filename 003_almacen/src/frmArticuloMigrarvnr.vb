' Moves articles between two grids and saves the chosen list as the accounting link table.
' dgvMigrar is filled by a prefix search on code or name, optionally narrowed to one entry type,
' and dgvAsignar holds the articles to be saved. The assign and remove buttons copy rows between
' the grids, match them by article code, and refresh the count in the assigned grid's header
' through TituloExamen. Saving replaces the whole content of alm_articulo_vna_contabilidad in one
' transaction. Activation adds Guardar and Cerrar buttons to the shared toolstrip, and
' deactivation disposes toolstrip items by name.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient

Public Class frmArticuloMigrarvnr
    ''' <summary>
    ''' SQL text of the statement currently being run by GuardarConceptoMigrar; it is reused for the
    ''' delete and for each insert.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned for every button VisibleMenu creates, so after that call it refers to the Cerrar
    ''' button; clicks are wired with AddHandler rather than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Stays False until Shown has run, so the first activation skips the permission check that
    ''' Shown performs itself, and later activations repeat it.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Public Sub New()
        InitializeComponent()

        ' Loads the entry types into the combo, each item carrying cod_tipo_ingreso as its data.
        ' The blank item inserted at index 0 lets the user choose no type, which
        ' LlenarArticuloMigrar treats as a search over all articles.
        Call SqlS.LlenarObjeto("alm_orden_ingreso_tipo", "nom_tipo_ingreso", "cod_tipo_ingreso", "", "cod_tipo_ingreso", cboTipoIngresoMigrar, g_strConexion, -1)
        cboTipoIngresoMigrar.Items.Insert(0, New ItemData("", ""))
    End Sub

    Friend Sub EliminarRepetidos()

        If dgvAsignar.RowCount = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Shows the assigned row count in the article column header, e.g. three rows give "Artículo
    ''' (3)". Every change to dgvAsignar's rows has to be followed by this call for the header to
    ''' stay current.
    ''' </summary>
    Private Sub TituloExamen()

        If dgvAsignar.RowCount > 0 Then
            dgvAsignar.Columns.Item("nom_articulo1").HeaderText = "Artículo (" & dgvAsignar.RowCount & ")"
        Else
            dgvAsignar.Columns.Item("nom_articulo1").HeaderText = "Artículo"
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected dgvMigrar row into dgvAsignar unless its code is already assigned, then
    ''' renumbers the numero_a column.
    ''' </summary>
    Private Sub btnAsignar_Click(sender As Object, e As EventArgs) Handles btnAsignar.Click
        If dgvMigrar.RowCount = 0 Then Exit Sub

        Dim vrow As DataGridViewRow
        Dim i As Integer
        Dim iFilas As Integer

        If dgvMigrar.RowCount > 0 Then
            'Validar que no se repitan los datos
            For iFilas = 0 To dgvAsignar.Rows.Count - 1
                With dgvAsignar
                    ' Option Strict Off makes this a late-bound comparison of the two cell
                    ' Objects, so codes are compared by value and not by reference.
                    If dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("cod_articulo").Value = .Rows(iFilas).Cells("cod_articulo1").Value Then
                        MsgBox("El artículo ya se encuentra asignado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        Exit Sub
                    End If
                End With
            Next
        End If
        dgvAsignar.Rows.Add()
        vrow = dgvAsignar.Rows(dgvAsignar.RowCount - 1)

        ' Each source cell is read through CurrentRow before RemoveAt below, because removing the
        ' row moves CurrentRow to another row.
        vrow.Cells.Item("cod_articulo1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("cod_articulo").Value
        vrow.Cells.Item("nom_articulo1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("nom_articulo").Value
        vrow.Cells.Item("nom_tipo_ingreso1").Value = dgvMigrar.Rows(dgvMigrar.CurrentRow.Index).Cells("nom_tipo_ingreso").Value

        dgvMigrar.Rows.RemoveAt(dgvMigrar.CurrentRow.Index)
        TituloExamen()
        ' Renumbers every row so numero_a stays 1..n, e.g. a third added article gets 3.
        For i = 0 To dgvAsignar.Rows.Count - 1
            dgvAsignar.Rows(i).Cells("numero_a").Value = i + 1
        Next
        vrow = Nothing
    End Sub

    ''' <summary>
    ''' Works in two phases. If nothing is assigned yet, every dgvMigrar row is copied and dgvMigrar
    ''' is emptied, so the second loop has nothing to do. Otherwise each dgvMigrar row whose code is
    ''' not yet assigned is appended and marked, and a final backward pass deletes the marked rows.
    ''' Rows already assigned keep their code and stay in dgvMigrar.
    ''' </summary>
    Private Sub btnAsignarTodo_Click(sender As Object, e As EventArgs) Handles btnAsignarTodo.Click
        If dgvMigrar.RowCount = 0 Then Exit Sub

        Dim vrow As DataGridViewRow
        Dim i As Integer
        Dim j As Integer
        Dim blnAsignado As Boolean

        If dgvMigrar.RowCount > 0 Then
            If dgvAsignar.RowCount = 0 Then
                For i = 0 To dgvMigrar.Rows.Count - 1
                    dgvAsignar.Rows.Add()
                    vrow = dgvAsignar.Rows(dgvAsignar.RowCount - 1)

                    vrow.Cells.Item("numero_a").Value = i + 1
                    vrow.Cells.Item("cod_articulo1").Value = dgvMigrar.Item("cod_articulo", i).Value
                    vrow.Cells.Item("nom_articulo1").Value = dgvMigrar.Item("nom_articulo", i).Value
                    vrow.Cells.Item("nom_tipo_ingreso1").Value = dgvMigrar.Item("nom_tipo_ingreso", i).Value

                    vrow = Nothing
                Next
                TituloExamen()
                dgvMigrar.RowCount = 0
            End If

            For i = 0 To dgvMigrar.Rows.Count - 1
                blnAsignado = False
                For j = 0 To dgvAsignar.RowCount - 1
                    ' Linear search over the assigned codes, so with n candidate and m assigned
                    ' rows this costs up to n×m comparisons.
                    If dgvAsignar.Rows(j).Cells.Item("cod_articulo1").Value = dgvMigrar.Rows(i).Cells.Item("cod_articulo").Value Then
                        blnAsignado = True
                        Exit For
                    End If
                Next

                If blnAsignado = False Then
                    dgvAsignar.Rows.Add()
                    vrow = dgvAsignar.Rows(dgvAsignar.RowCount - 1)

                    ' The count is read after Rows.Add, so it is the next sequence number, e.g.
                    ' with four assigned rows the new one gets 5.
                    vrow.Cells.Item("numero_a").Value = dgvAsignar.RowCount
                    vrow.Cells.Item("cod_articulo1").Value = dgvMigrar.Item("cod_articulo", i).Value
                    vrow.Cells.Item("nom_articulo1").Value = dgvMigrar.Item("nom_articulo", i).Value
                    vrow.Cells.Item("nom_tipo_ingreso1").Value = dgvMigrar.Item("nom_tipo_ingreso", i).Value
                    vrow = Nothing
                    ' A blank code marks the row for removal; deleting it here would shift the
                    ' indexes this loop is still walking.
                    dgvMigrar.Rows(i).Cells("cod_articulo").Value = ""
                End If

            Next

        End If

        ' Runs from the last row down, so each RemoveAt only shifts rows that have already been
        ' checked.
        For i = dgvMigrar.RowCount - 1 To 0 Step -1
            If dgvMigrar.Rows(i).Cells.Item("cod_articulo").Value = "" Then dgvMigrar.Rows.RemoveAt(i)
        Next
        TituloExamen()

    End Sub

    ''' <summary>
    ''' When the current assigned article's code is already present in dgvMigrar, the assigned row
    ''' is only dropped. Otherwise it is first copied back to dgvMigrar and then dropped. numero_a
    ''' is not renumbered here.
    ''' </summary>
    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If dgvAsignar.RowCount = 0 Then Exit Sub
        Dim vrow As DataGridViewRow
        Dim i As Integer

        If dgvAsignar.RowCount > 0 Then
            For i = 0 To dgvMigrar.Rows.Count - 1
                If dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells.Item("cod_articulo1").Value = dgvMigrar.Rows(i).Cells.Item("cod_articulo").Value Then
                    dgvAsignar.Rows.RemoveAt(dgvAsignar.CurrentRow.Index)
                    Exit Sub
                End If
            Next

            dgvMigrar.Rows.Add()
            vrow = dgvMigrar.Rows(dgvMigrar.RowCount - 1)
            ' Values are copied through CurrentRow before the RemoveAt that follows changes which
            ' row is current.
            vrow.Cells.Item("cod_articulo").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells.Item("cod_articulo1").Value
            vrow.Cells.Item("nom_articulo").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells.Item("nom_articulo1").Value
            vrow.Cells.Item("nom_tipo_ingreso").Value = dgvAsignar.Rows(dgvAsignar.CurrentRow.Index).Cells.Item("nom_tipo_ingreso1").Value
            dgvAsignar.Rows.RemoveAt(dgvAsignar.CurrentRow.Index)
            vrow = Nothing
            TituloExamen()
        End If

    End Sub

    ''' <summary>
    ''' Reverses btnAsignarTodo. Each assigned row whose code already exists in dgvMigrar is only
    ''' marked with a blank code, and the others are copied back and marked. The backward pass at
    ''' the end then clears every marked row from dgvAsignar.
    ''' </summary>
    Private Sub btnRemoverTodo_Click(sender As Object, e As EventArgs) Handles btnRemoverTodo.Click
        If dgvAsignar.RowCount = 0 Then Exit Sub

        Dim vrow As DataGridViewRow
        Dim i As Integer
        Dim j As Integer
        Dim blnAsignado As Boolean

        If dgvAsignar.RowCount > 0 Then
            If dgvMigrar.RowCount = 0 Then
                For i = 0 To dgvAsignar.Rows.Count - 1
                    dgvMigrar.Rows.Add()
                    vrow = dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                    vrow.Cells.Item("cod_articulo").Value = dgvAsignar.Item("cod_articulo1", i).Value
                    vrow.Cells.Item("nom_articulo").Value = dgvAsignar.Item("nom_articulo1", i).Value
                    vrow.Cells.Item("nom_tipo_ingreso").Value = dgvAsignar.Item("nom_tipo_ingreso1", i).Value
                    vrow = Nothing
                Next
                TituloExamen()
                dgvMigrar.RowCount = 0
            End If

            For i = 0 To dgvAsignar.Rows.Count - 1
                blnAsignado = False
                For j = 0 To dgvMigrar.RowCount - 1
                    If dgvMigrar.Rows(j).Cells.Item("cod_articulo").Value = dgvAsignar.Rows(i).Cells.Item("cod_articulo1").Value Then
                        blnAsignado = True
                        Exit For
                    End If
                Next

                If blnAsignado = True Then
                    ' The article is already listed on the search side, so copying it would
                    ' duplicate it; it is only marked.
                    dgvAsignar.Rows(i).Cells("cod_articulo1").Value = ""
                Else
                    dgvMigrar.Rows.Add()
                    vrow = dgvMigrar.Rows(dgvMigrar.RowCount - 1)
                    vrow.Cells.Item("cod_articulo").Value = dgvAsignar.Item("cod_articulo1", i).Value
                    vrow.Cells.Item("nom_articulo").Value = dgvAsignar.Item("nom_articulo1", i).Value
                    vrow.Cells.Item("nom_tipo_ingreso").Value = dgvAsignar.Item("nom_tipo_ingreso1", i).Value
                    vrow = Nothing
                    dgvAsignar.Rows(i).Cells("cod_articulo1").Value = ""
                End If
            Next

        End If


        ' Deletes from the bottom up so indexes of rows not yet visited stay valid.
        For i = dgvAsignar.RowCount - 1 To 0 Step -1
            If dgvAsignar.Rows(i).Cells.Item("cod_articulo1").Value = "" Then dgvAsignar.Rows.RemoveAt(i)
        Next
        TituloExamen()

    End Sub

    ''' <summary>
    ''' Puts this form's buttons back on the shared toolstrip each time it becomes active and, after
    ''' the first showing, checks the select permission again so the form closes if it has been
    ''' lost.
    ''' </summary>
    Private Sub frmArticuloMigrarvnr_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            If Not SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hides the shared toolstrip and releases the form, so a new instance is needed to open it
    ''' again.
    ''' </summary>
    Private Sub frmArticuloMigrarvnr_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes every row of alm_articulo_vna_contabilidad and inserts one row per assigned article,
    ''' all in one transaction, so a failed insert also undoes the delete when the rollback runs.
    ''' The debit and credit columns are written as empty strings. The rollback happens only when
    ''' pg.f_blnError returns True.
    ''' </summary>
    Private Sub GuardarConceptoMigrar()
        Try
            Dim i As Integer

            'Eliminar todos los enlaces contables para luego insertarlos a todos
            g_Tran = cn.BeginTransaction
            ' The delete and the inserts share one transaction, so a failure in the insert loop
            ' rolls back the delete as well.
            m_strSQL = "DELETE FROM alm_articulo_vna_contabilidad "
            Call SqlS.f_intSQL(m_strSQL, cn, g_Tran)

            For i = 0 To dgvAsignar.RowCount - 1

                Dim blnInsertar As Boolean = False

                ' ide_registro is requested from SqlS.f_strMaximoMas1 inside the same transaction
                ' for every row. Appending "" turns a Nothing cell into an empty string, and
                ' doubled quotes keep codes such as O'B inside the SQL literal.
                m_strSQL = "INSERT INTO alm_articulo_vna_contabilidad (ide_registro, cod_articulo, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) VALUES ('" & SqlS.f_strMaximoMas1("alm_articulo_vna_contabilidad", "ide_registro", cn, g_Tran) & "','" & Replace(dgvAsignar.Rows(i).Cells.Item("cod_articulo1").Value & "", "'", "''") & "','" & "" & "','" & "" & "','" & "" & "','" & "" & "')"
                Call SqlS.f_intSQL(m_strSQL, cn, g_Tran)

            Next
            ' Committed only after every insert succeeds; the delete stays uncommitted until then.
            g_Tran.Commit()
        Catch ex As Exception
            Dim strError As String = ""
            If pg.f_blnError(strError) Then
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs once after the form is first displayed. It closes the form without select permission,
    ''' maximizes it, and sets the flag that enables the check in Activated.
    ''' </summary>
    Private Sub frmArticuloMigrarvnr_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then Me.Close()
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frmArticuloMigrarvnr_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A missing image key must not stop the load, so errors from the two image lookups are
        ' ignored.
        On Error Resume Next
        btnBuscarAsignar.Image = frmImg.img.Images.Item("buscar")
        btnBuscarMigrar.Image = frmImg.img.Images.Item("buscar")
        On Error GoTo 0
        With dgvMigrar
            ' Columns come from the designer; the row-copy code depends on names such as
            ' cod_articulo and cod_articulo1 existing.
            .AutoGenerateColumns = False
        End With

        With dgvAsignar
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscarMigrar.Click
        Call LlenarArticuloMigrar()
    End Sub

    Private Sub frmArticuloMigrarvnr_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
    End Sub

    Private Sub frmArticuloMigrarvnr_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' True adds Guardar, a separator and Cerrar to the shared toolstrip. False disposes toolstrip
    ''' items by name, including items that only other windows add.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Items.Item returns Nothing for a name not on the toolstrip, and the resulting error is
        ' skipped here, so disposing an item that is not present does nothing.
        On Error Resume Next
        Dim ts1 As ToolStrip
        ts1 = ts
        If Visible = True Then
            'Agregamos los items del menú contextual "tsmRegistroCon" al toolstrip principal
            tsb = New ToolStripButton
            tsb.Name = "tsbGuardar"
            tsb.Text = "Guardar"
            tsb.Image = frmImg.img.Images.Item("guardar")
            ' The toolstrip Guardar runs the same handler as the menu item, so both go through
            ' validation and confirmation.
            AddHandler tsb.Click, AddressOf Me.tsmGuardar_Click
            ts1.Items.Add(tsb)

            tsmGuardar.Image = frmImg.img.Images.Item("guardar")

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            ts1.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = frmImg.img.Images.Item("cerrar")
            AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
            ts1.Items.Add(tsb)

            tsmCerrar.Image = frmImg.img.Images.Item("cerrar")

        Else
            'Removemos todos los items que se agregaron
            'al toolstrip principal en la venta de Admin
            ts1.Items.Item("tsbNuevo").Dispose()
            ts1.Items.Item("tsbSep1").Dispose()
            ts1.Items.Item("tsbGuardar").Dispose()
            ts1.Items.Item("tsbSep2").Dispose()
            ts1.Items.Item("tsbModificar").Dispose()
            ts1.Items.Item("tsbSep3").Dispose()
            ts1.Items.Item("tsbBuscar").Dispose()
            ts1.Items.Item("tsbSep4").Dispose()
            ts1.Items.Item("tsbImprimir").Dispose()
            ts1.Items.Item("tsbSep5").Dispose()
            ts1.Items.Item("tsbInsertarFila").Dispose()
            ts1.Items.Item("tsbEliminarFila").Dispose()
            ts1.Items.Item("tsbInsertarFila").Dispose()
            ts1.Items.Item("tsbSep6").Dispose()
            ts1.Items.Item("tsbCerrar").Dispose()
        End If

        tsmSalir.Image = frmImg.img.Images.Item("salir")

        ts1 = Nothing

    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates, asks for confirmation, saves, and then empties both grids.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' On success execution also falls through into L0, where pg.f_blnError decides whether a
        ' rollback is attempted.
        On Error GoTo L0
        GuardarConceptoMigrar()

        ' Both grids are emptied after saving, so the user must search again to see the stored
        ' list.
        dgvMigrar.RowCount = 0
        dgvAsignar.RowCount = 0
L0:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub btnBuscarAsignar_Click(sender As Object, e As EventArgs) Handles btnBuscarAsignar.Click
        Call LlenarArticuloAsignar()
    End Sub

    ''' <summary>
    ''' Reloads dgvAsignar from view_alm_articulo_vnr_contabilidad, which the save writes through
    ''' its table. It does a prefix match on the code or the name, e.g. "A1" matches "A10" and
    ''' "A1B". If neither option is checked there is no WHERE clause and every row is loaded. Only
    ''' code and name are filled; numero_a, the entry type and the header count are left as they
    ''' are.
    ''' </summary>
    Private Sub LlenarArticuloAsignar()
        If dgvAsignar.RowCount > 0 Then
            dgvAsignar.RowCount = 0
        End If

        Dim strSQL As String
        Dim drArticulo As DataTable
        Dim vrow As DataGridViewRow
        Dim i As Integer

        strSQL = "SELECT * FROM view_alm_articulo_vnr_contabilidad "
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If rbtCodigoAsignar.Checked Then
            ' Single quotes are doubled so the typed text stays inside the SQL string literal.
            strSQL = strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigoAsignar.Text, "'", "''") & "%' "
        ElseIf rbtConceptoAsignar.Checked Then
            strSQL = strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticuloAsignar.Text, "'", "''") & "%' "
        End If

        drArticulo = SqlS.f_dtDataTable(strSQL, g_strConexion)

        If drArticulo.Rows.Count > 0 Then
            For i = 0 To drArticulo.Rows.Count - 1

                dgvAsignar.Rows.Add()
                vrow = dgvAsignar.Rows(dgvAsignar.RowCount - 1)

                vrow.Cells.Item("cod_articulo1").Value = drArticulo.Rows(i).Item("cod_articulo")
                vrow.Cells.Item("nom_articulo1").Value = drArticulo.Rows(i).Item("nom_articulo")
                vrow = Nothing

            Next

        Else
            dgvAsignar.RowCount = 0
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow

        Dim strError As String = ""
        If pg.f_blnError(strError) Then
        End If
    End Sub

    ''' <summary>
    ''' Returns the default False after the message when nothing is assigned, which stops the save
    ''' in tsmGuardar_Click.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If dgvAsignar.RowCount = 0 Then
            MsgBox("Debe ingresar por lo menos un artículo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub rbtCodigo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCodigo.CheckedChanged
        Call ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Enables only the text box that matches the checked search option.
    ''' </summary>
    Private Sub ActivarObjetos()
        Call pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        Call pg.ActDes(txtArticulo, rbtConcepto.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtConcepto_CheckedChanged(sender As Object, e As EventArgs) Handles rbtConcepto.CheckedChanged
        Call ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Refills dgvMigrar. With an entry type chosen, it searches the type view filtered by code or
    ''' name prefix and by that type. With the blank type, it searches all of alm_articulo and
    ''' leaves the type column empty. Results are ordered by name.
    ''' </summary>
    Private Sub LlenarArticuloMigrar()
        Dim strSQL As String
        Dim drArticulo As DataTable
        Dim vrow As DataGridViewRow
        Dim i As Integer

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If dgvMigrar.RowCount > 0 Then
            dgvMigrar.RowCount = 0
        End If

        ' The blank item at index 0 has empty text, so it selects the branch that searches every
        ' article.
        If cboTipoIngresoMigrar.Text <> "" Then
            strSQL = "SELECT * FROM view_alm_articulo_orden_ingreso_tipo_contabilidad "

            If rbtCodigo.Checked Then
                ' The type code comes from the selected item's data, not its displayed text, and
                ' is escaped the same way as the search text.
                strSQL = strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' and cod_tipo_ingreso='" & Replace(cboTipoIngresoMigrar.Items(cboTipoIngresoMigrar.SelectedIndex).ItemData & "", "'", "''") & "' " & "ORDER BY nom_articulo"
            ElseIf rbtConcepto.Checked Then
                strSQL = strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & "%' and cod_tipo_ingreso='" & Replace(cboTipoIngresoMigrar.Items(cboTipoIngresoMigrar.SelectedIndex).ItemData & "", "'", "''") & "' " & "ORDER BY nom_articulo"
            End If

            drArticulo = SqlS.f_dtDataTable(strSQL, g_strConexion)

            If drArticulo.Rows.Count > 0 Then
                For i = 0 To drArticulo.Rows.Count - 1

                    dgvMigrar.Rows.Add()
                    vrow = dgvMigrar.Rows(dgvMigrar.RowCount - 1)

                    vrow.Cells.Item("cod_articulo").Value = drArticulo.Rows(i).Item("cod_articulo")
                    vrow.Cells.Item("nom_articulo").Value = drArticulo.Rows(i).Item("nom_articulo")
                    vrow.Cells.Item("nom_tipo_ingreso").Value = drArticulo.Rows(i).Item("nom_tipo_ingreso")
                    vrow = Nothing
                Next

            Else
                dgvMigrar.RowCount = 0
            End If

        Else
            strSQL = "SELECT * FROM alm_articulo "
            If rbtCodigo.Checked Then
                strSQL = strSQL & "WHERE cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%'" & "ORDER BY nom_articulo"
            ElseIf rbtConcepto.Checked Then
                strSQL = strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & "%'" & "ORDER BY nom_articulo"
            End If

            drArticulo = SqlS.f_dtDataTable(strSQL, g_strConexion)

            If drArticulo.Rows.Count > 0 Then
                For i = 0 To drArticulo.Rows.Count - 1

                    dgvMigrar.Rows.Add()
                    vrow = dgvMigrar.Rows(dgvMigrar.RowCount - 1)

                    vrow.Cells.Item("cod_articulo").Value = drArticulo.Rows(i).Item("cod_articulo")
                    vrow.Cells.Item("nom_articulo").Value = drArticulo.Rows(i).Item("nom_articulo")
                    ' alm_articulo rows carry no entry type, so an empty string keeps the column
                    ' filled for later copies.
                    vrow.Cells.Item("nom_tipo_ingreso").Value = ""
                    vrow = Nothing
                Next

            Else
                dgvMigrar.RowCount = 0
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow

        Dim strError As String = ""
        If pg.f_blnError(strError) Then
        End If
    End Sub

    Private Sub rbtCodigoAsignar_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCodigoAsignar.CheckedChanged
        Call ActivarObjetosAsignar()
    End Sub

    ''' <summary>
    ''' Same as ActivarObjetos, but for the search boxes above the assigned grid.
    ''' </summary>
    Private Sub ActivarObjetosAsignar()
        Call pg.ActDes(txtCodigoAsignar, rbtCodigoAsignar.Checked, Nothing, "Vacio", "Vacio")
        Call pg.ActDes(txtArticuloAsignar, rbtConceptoAsignar.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtConceptoAsignar_CheckedChanged(sender As Object, e As EventArgs) Handles rbtConceptoAsignar.CheckedChanged
        Call ActivarObjetosAsignar()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler; it reloads the
    ''' assigned grid.
    ''' </summary>
    Private Sub cboAñoMigrarAsignar_SelectedIndexChanged(sender As Object, e As EventArgs)
        Call LlenarArticuloAsignar()
    End Sub

End Class
