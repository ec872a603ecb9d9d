''' <summary>
''' Builds two comma-separated flat files of medicine purchases for a chosen quarter and year: a
''' detail file with one record per article and month, and an entity file with a single header
''' record. The user picks a group in dbgGrupo, checks subgroups in dbgSubGrupo and copies them into
''' grdSubgrupo with btnAsignar. btnBuscar then queries the articles of those subgroups that had
''' entries in the quarter and calls one of four quarter routines for each article. Each quarter
''' routine queries its three months separately, fills grdDetalle and, through f_strTotalCompra,
''' adds to m_dblTotalCompra, which btnBuscar resets first and writes into grdEntidad last.
''' btnExportar writes both grids to the paths shown in the two file-name text boxes, while
''' activation and deactivation add and remove a close button on the shared toolbar.
''' </summary>
Public Class frmRegistroCompra
    Dim m_strSQL As String
    ''' <summary>
    ''' Index of the grdSubgrupo row last entered. It is set by grdSubgrupo_RowEnter, and
    ''' btnEliminarFila_Click uses it as the row to remove.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Index of the dbgGrupo row last entered. LLenarSubGrupo reads it to choose which group's
    ''' subgroups to load, so it must be set before that call.
    ''' </summary>
    Dim m_intRowGrupo As Integer
    ''' <summary>
    ''' False until the form has been shown once. Activated repeats the select-permission check only
    ''' when this is True, so the first activation leaves the check to the Shown handler.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Close button placed on the shared toolbar while the form is active. VisibleMenu creates a
    ''' new instance on each activation.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Running sum of the rounded monthly purchase amounts. btnBuscar_Click sets it to zero, each
    ''' f_strTotalCompra call adds to it, and btnBuscar writes it into the entity record after all
    ''' articles are processed.
    ''' </summary>
    Dim m_dblTotalCompra As Double
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Converts any value to text and doubles each single quote, so the value can sit inside a
    ''' quoted SQL literal; for example O'Brien becomes O''Brien. Convert.ToString turns Nothing
    ''' into an empty string.
    ''' </summary>
    Private Function f_strSQLTexto(ByVal Valor As Object) As String
        Return Convert.ToString(Valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Appends one dbgGrupo row per record in alm_grupo, copying its code and name. The grid is not
    ''' cleared first, and the Shown handler is its one caller.
    ''' </summary>
    Private Sub LLenarGrupo()
        Dim i As Integer
        Dim dtgrupo As DataTable
        Dim strGrupoEstablecido As String

        strGrupoEstablecido = "SELECT * FROM alm_grupo "

        dtgrupo = SqlS.f_dtDataTable(strGrupoEstablecido, g_strConexion)

        For i = 0 To dtgrupo.Rows.Count - 1
            dbgGrupo.Rows.Add()
            With dbgGrupo.Rows(dbgGrupo.RowCount - 1)
                .Cells("cod_grupo").Value = dtgrupo.Rows(i).Item("cod_grupo")
                .Cells("nom_grupo").Value = dtgrupo.Rows(i).Item("nom_grupo")
            End With
        Next
    End Sub

    ''' <summary>
    ''' Reloads dbgSubGrupo with the subgroups of the group at index m_intRowGrupo. On Error Resume
    ''' Next swallows errors, so a failing query does not raise here.
    ''' </summary>
    Private Sub LLenarSubGrupo()
        On Error Resume Next
        Dim i As Integer
        Dim dtsubgrupo As DataTable
        Dim strSubGrupo As String

        ' Setting RowCount to zero removes all existing rows, so subgroups from the previously
        ' selected group do not remain.
        If dbgSubGrupo.RowCount > 0 Then dbgSubGrupo.RowCount = 0

        With dbgGrupo
            If .RowCount > 0 Then
                ' The group code is escaped and quoted, so it is compared as text; a code such as
                ' 05 becomes '05'.
                strSubGrupo = "SELECT * FROM alm_subgrupo WHERE cod_grupo = '" & f_strSQLTexto(.Rows(m_intRowGrupo).Cells("cod_grupo").Value) & "' "
            Else
                strSubGrupo = "SELECT * FROM alm_subgrupo WHERE cod_grupo=-111111"
            End If

            dtsubgrupo = SqlS.f_dtDataTable(strSubGrupo, g_strConexion)

            For i = 0 To dtsubgrupo.Rows.Count - 1
                dbgSubGrupo.Rows.Add()
                With dbgSubGrupo.Rows(dbgSubGrupo.RowCount - 1)
                    .Cells("cod_subgrupo").Value = dtsubgrupo.Rows(i).Item("cod_subgrupo")
                    .Cells("nom_subgrupo").Value = dtsubgrupo.Rows(i).Item("nom_subgrupo")
                End With
            Next

            ' The select-all box is usable only when at least one subgroup row was loaded.
            chkTodos.Enabled = dbgSubGrupo.RowCount > 0
        End With
    End Sub
    ''' <summary>
    ''' Removes this form's close button from the shared toolbar when another window takes focus.
    ''' Activated adds it back.
    ''' </summary>
    Private Sub frmRegistroCompra_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' Shows the shared toolbar and adds the close button. After the first showing, each
    ''' reactivation queries the select permission for articles again and closes the form if the
    ''' permission is missing.
    ''' </summary>
    Public Sub frmRegistroCompra_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        mdlVariable.ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            If Not SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Button images load with errors ignored, so a missing image key leaves a button without an
    ''' image instead of stopping the load. On Error GoTo 0 then restores normal error handling for
    ''' the rest of the handler.
    ''' </summary>
    Private Sub frmRegistroCompra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("Buscar")
        btnAsignar.Image = mdisysalmacen.img.Images("asignarabajo")
        btnEliminarFila.Image = mdisysalmacen.img.Images("quitar")

        On Error GoTo 0
        ' btnAsignar_Click adds grdSubgrupo rows by hand. Turning off automatic column generation
        ' keeps the grid to its declared columns.
        With grdSubGrupo 'grid de subgrupos
            .AutoGenerateColumns = False
        End With

    End Sub
    ''' <summary>
    ''' Adds the button named tsbCerrar to the shared toolbar when Visible is True and disposes it
    ''' when Visible is False. Errors are ignored, so a removal when no item has that name does not
    ''' raise.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With mdlVariable.ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar") 'Indicamos la imagen
                ' The click handler is attached in code because the button is created at run time.
                ' The handler closes the form.
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' The item is found by the name given when it was created. Disposing a
                ' ToolStripItem also takes it off its owning toolbar.
                .Items.Item("tsbCerrar").Dispose()
            End If

            ' The exit menu image is set again on each call, whether the button is being added or
            ' removed.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    ''' <summary>
    ''' Once the form is on screen, this handler checks the select permission, maximizes the window
    ''' and runs DoEvents so pending painting finishes. It then marks the form as shown, loads the
    ''' groups and puts focus on the quarter box.
    ''' </summary>
    Private Sub frmRegistroCompra_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Permiso
        If Not (SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect) Then
            Me.Close()
        End If

        ' The form is maximized before the groups load, so the Resize handler centers the buttons
        ' for the final size.
        Me.WindowState = FormWindowState.Maximized
        System.Windows.Forms.Application.DoEvents()
        ' From this point on, the Activated handler performs its own permission check on every
        ' later activation.
        m_blnMostrado = True
        LLenarGrupo()
        cboTrimestre.Focus()
    End Sub
    ''' <summary>
    ''' Centers the three buttons and the file group inside their parents, using integer division.
    ''' btnAsignar sits 50 pixels left of center and btnEliminarFila 50 pixels right. For a parent
    ''' 400 wide and a button 100 wide, the center is (400 - 100) \ 2 = 150, giving Left values of
    ''' 100 and 200.
    ''' </summary>
    Private Sub CuadrarObjetos()
        On Error Resume Next
        With Me.btnAsignar
            .Top = (.Parent.ClientSize.Height - .Height) \ 2
            .Left = (.Parent.ClientSize.Width - .Width) \ 2 - 50
        End With

        With Me.btnEliminarFila
            .Top = (.Parent.ClientSize.Height - .Height) \ 2
            .Left = (.Parent.ClientSize.Width - .Width) \ 2 + 50
        End With

        With btnBuscar
            .Top = (.Parent.ClientSize.Height - .Height) \ 2
            .Left = (.Parent.ClientSize.Width - .Width) \ 2
        End With
        With grpArchivo
            .Top = (.Parent.ClientSize.Height - .Height) \ 2
            .Left = (.Parent.ClientSize.Width - .Width) \ 2
        End With
    End Sub
    ''' <summary>
    ''' Re-centers the controls on every resize, including the maximize done in the Shown handler.
    ''' </summary>
    Private Sub frmRegistroCompra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        CuadrarObjetos()
    End Sub
    ''' <summary>
    ''' Records the current grdSubgrupo row, so the remove button knows which row to delete.
    ''' </summary>
    Private Sub grdSubgrupo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSubgrupo.RowEnter
        m_intRow = e.RowIndex
    End Sub
    ''' <summary>
    ''' Handler attached in VisibleMenu to the toolbar button created at run time.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides the shared toolbar that Activated made visible. The form is then disposed once it has
    ''' closed.
    ''' </summary>
    Private Sub frmRegistroCompra_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mdlVariable.ts.Visible = False
        Me.Dispose()
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub
    Private Sub tsmCerrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each time a group row is entered, its index is stored and the subgroup grid is reloaded for
    ''' that group. The index must be stored first because LLenarSubGrupo reads m_intRowGrupo.
    ''' </summary>
    Private Sub dgvGrupo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbgGrupo.RowEnter
        m_intRowGrupo = e.RowIndex
        LLenarSubGrupo()
    End Sub
    ''' <summary>
    ''' Reports whether the code of dbgSubGrupo's current row already appears in grdSubgrupo,
    ''' scanning every listed row. It returns the default False when the list is empty or no code
    ''' matches.
    ''' </summary>
    Private Function f_blnSubgrupoEncontrado() As Boolean
        Dim intFila As Long
        With grdSubgrupo
            For intFila = 0 To .RowCount - 1
                If dbgSubGrupo.Rows(dbgSubGrupo.CurrentRow.Index).Cells("cod_subgrupo").Value = grdSubgrupo.Rows(intFila).Cells("codsubgrupo").Value Then
                    f_blnSubgrupoEncontrado = True
                    Exit Function
                End If
            Next
        End With
    End Function
    ''' <summary>
    ''' Same linear search, but for the dbgSubGrupo row at the given index. btnAsignar_Click uses it
    ''' so each checked row is tested, not only the current row.
    ''' </summary>
    Private Function f_blnSubgrupoEncontrado(ByVal intFilaGrupo As Integer) As Boolean
        Dim intFila As Long
        With grdSubgrupo
            For intFila = 0 To .RowCount - 1
                If dbgSubGrupo.Rows(intFilaGrupo).Cells("cod_subgrupo").Value = grdSubgrupo.Rows(intFila).Cells("codsubgrupo").Value Then
                    f_blnSubgrupoEncontrado = True
                    Exit Function
                End If
            Next
        End With
    End Function
    ''' <summary>
    ''' Copies each checked subgroup that is not yet listed into grdSubgrupo, tagging it with the
    ''' group of the current dbgGrupo row. The list can therefore gather subgroups from several
    ''' groups without repeating a subgroup code.
    ''' </summary>
    Private Sub btnAsignar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        Dim i As Integer

        ' With no subgroup rows there is nothing to copy, so the user is sent back to the subgroup
        ' grid.
        If dbgSubGrupo.RowCount = 0 Then
            MsgBox("Debe seleccionar un grupo.", MsgBoxStyle.Information, g_strApp)
            dbgSubGrupo.Focus()
            Exit Sub
        End If

        For i = 0 To dbgSubGrupo.RowCount - 1

            ' Only rows whose check cell holds True are considered.
            If dbgSubGrupo.Rows(i).Cells("chk").Value = True Then
                If Not f_blnSubgrupoEncontrado(i) Then
                    grdSubgrupo.Rows.Add()

                    With grdSubgrupo.Rows(grdSubgrupo.RowCount - 1)
                        ' The group columns come from the currently selected group, which is the
                        ' group whose subgroups LLenarSubGrupo loaded into dbgSubGrupo.
                        .Cells("codgrupo").Value = dbgGrupo.Rows(dbgGrupo.CurrentRow.Index).Cells("cod_grupo").Value
                        .Cells("nomgrupo").Value = dbgGrupo.Rows(dbgGrupo.CurrentRow.Index).Cells("nom_grupo").Value
                        .Cells("codsubgrupo").Value = dbgSubGrupo.Rows(i).Cells("cod_subgrupo").Value
                        .Cells("nomsubgrupo").Value = dbgSubGrupo.Rows(i).Cells("nom_subgrupo").Value
                    End With
                End If
            End If

        Next

        ' The remove and search buttons are enabled here only while grdSubgrupo has rows, so
        ' f_strSubgrupo gets at least one code when btnBuscar runs.
        If grdSubgrupo.RowCount > 0 Then
            btnEliminarFila.Enabled = True
            btnBuscar.Enabled = True
        Else
            btnEliminarFila.Enabled = False
            btnBuscar.Enabled = False
        End If
        ' If the select-all box was checked, unchecking it fires chkTodos_CheckedChanged, which
        ' clears every check cell. If it was already unchecked, no event fires and the check cells
        ' keep their values.
        chkTodos.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Removes the grdSubgrupo row recorded in m_intRow. Once the list is empty, the remove and
    ''' search buttons are disabled.
    ''' </summary>
    Private Sub btnEliminarFila_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminarFila.Click
        With grdSubgrupo
            If .RowCount > 0 Then
                .Rows.RemoveAt(m_intRow)
                If .RowCount = 0 Then
                    btnEliminarFila.Enabled = False
                    btnBuscar.Enabled = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the select-all state into every subgroup check cell. This handler also runs when
    ''' btnAsignar_Click unchecks the box.
    ''' </summary>
    Private Sub chkTodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTodos.CheckedChanged
        Dim intFila As Integer
        With dbgSubGrupo
            If .RowCount = 0 Then Exit Sub
            For intFila = 0 To .RowCount - 1
                .Rows(intFila).Cells("chk").Value = chkTodos.Checked
            Next
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when a quarter is chosen and pg.f_Val of the year text lies between 1900
    ''' and 2100. Otherwise it shows a message, focuses the offending field and returns the default
    ''' False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboTrimestre.Text = "" Then
            MsgBox("Debe seleccionar el trimestre del cual se generará los archivos planos.", MsgBoxStyle.Information, g_strApp)
            cboTrimestre.Focus()
            Exit Function
        ElseIf pg.f_Val(txtAño.Text) < 1900 Or pg.f_Val(txtAño.Text) > 2100 Then
            MsgBox("El año debe estar entre los años 1900 y 2100.", MsgBoxStyle.Information, g_strApp)
            txtAño.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function


    ''' <summary>
    ''' Joins the subgroup codes of grdSubgrupo into a quoted, comma-separated list for an SQL IN
    ''' clause. For example, codes 01 and 07 give '01','07', and an empty grid gives an empty
    ''' string.
    ''' </summary>
    Private Function f_strSubgrupo() As String
        Dim intFila As Long

        f_strSubgrupo = ""
        With grdSubgrupo
            For intFila = 0 To .RowCount - 1
                ' A comma is placed before every code except the first.
                If f_strSubgrupo <> "" Then f_strSubgrupo += ","
                f_strSubgrupo += "'" & f_strSQLTexto(.Rows(intFila).Cells("CodSubgrupo").Value) & "'"
            Next
        End With
    End Function

    ''' <summary>
    ''' Sums the purchase amount of one article between two yyyymmdd dates from the entry view and
    ''' rounds it to two decimals. The amount is added to m_dblTotalCompra and also returned as
    ''' text. Because every call changes the shared total, a second call for the same month would
    ''' count that month twice.
    ''' </summary>
    Private Function f_strTotalCompra(ByVal CodArticulo As String, ByVal Fecha1 As String, ByVal Fecha2 As String) As String
        Dim dtCompra As DataTable
        Dim Sql As String

        Sql = "SELECT SUM(can_articulo * val_articulo * CASE IVA_Articulo WHEN 0 THEN 1 ELSE IVA_Articulo / 100 END) AS Total_Compra FROM VIEW_ALM_ORDEN_INGRESO WHERE Cod_Articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(Fecha1) & "' AND '" & f_strSQLTexto(Fecha2) & "'"

        dtCompra = SqlS.f_dtDataTable(Sql, g_strConexion)

        m_dblTotalCompra += Math.Round(pg.f_dblNulo(dtCompra.Rows(0).Item("Total_Compra")), 2)

        ' Str formats with a period and puts a leading space before non-negative numbers; Trim
        ' removes that space, so 1234.5 becomes "1234.5". The returned value is rounded the same
        ' way as the amount added to the total.
        Return Trim(Replace(Str(Math.Round(pg.f_dblNulo(dtCompra.Rows(0).Item("Total_Compra")), 2)), ",", "."))
    End Function
    ''' <summary>
    ''' Returns the total quantity of one article received between two yyyymmdd dates, as text with
    ''' a period. Unlike f_strTotalCompra, it leaves m_dblTotalCompra unchanged.
    ''' </summary>
    Private Function f_strTotalArticulo(ByVal CodArticulo As String, ByVal Fecha1 As String, ByVal Fecha2 As String) As String
        Dim dtCompra As DataTable
        Dim Sql As String

        Sql = "SELECT SUM(can_articulo) AS Total FROM VIEW_ALM_ORDEN_INGRESO WHERE Cod_Articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(Fecha1) & "' AND '" & f_strSQLTexto(Fecha2) & "'"

        dtCompra = SqlS.f_dtDataTable(Sql, g_strConexion)

        Return Trim(Replace(Str(pg.f_dblNulo(dtCompra.Rows(0).Item("Total"))), ",", "."))
    End Function

    ''' <summary>
    ''' Adds up to three grdDetalle rows for one article, one each for January, February and March
    ''' of the year in txtAño; a month with no entries adds no row. Each month's entries are sorted
    ''' by pre-tax unit value, so the first row gives the minimum price and invoice, and the last
    ''' row gives the maximum, each with tax added.
    ''' </summary>
    Private Sub PrimerTrimestre(ByVal CodArticulo As String)
        Dim strCompra1, strCompra2 As String
        Dim dtCompras As DataTable
        Dim strSQL As String
        Dim num_factura1 As String
        Dim num_factura2 As String

        ' Dates are built as yyyymmdd text; for example, year 2023 gives BETWEEN '20230101' AND
        ' '20230131'.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0101' AND '" & f_strSQLTexto(txtAño.Text) & "0131' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            ' The tax-inclusive price is value × (1 + IVA/100), rounded to two decimals; for
            ' example, 100 with IVA 19 gives 119, and IVA 0 keeps the factor at 1. Assigning the
            ' Double to a String follows the current culture, which is why the comma is replaced
            ' by a period further down.
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            ' The last row, which has the highest pre-tax value, supplies the maximum price and
            ' its invoice number.
            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                ' RowCount is read after Rows.Add, so consecutivo numbers the rows from 1 across
                ' all articles and months of one search.
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "01"
                .Cells("cum").Value = CodArticulo
                ' Replaces a culture-dependent comma decimal separator with a period in both
                ' prices.
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                ' f_strTotalCompra covers the same month range and also adds the month's amount to
                ' m_dblTotalCompra.
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0101", txtAño.Text & "0131")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0101", txtAño.Text & "0131")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With

        End If

        ' February's upper bound takes its day from f_bytUltimoDia for the string 01/02/year,
        ' instead of a fixed day as in the other months.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0201' AND '" & f_strSQLTexto(txtAño.Text) & "02" & f_bytUltimoDia("01/02/" & txtAño.Text) & "' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "02"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                ' The same computed bound goes to both totals, so the prices, amount and units
                ' cover one date range.
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0201", txtAño.Text & "02" & f_bytUltimoDia("01/02/" & txtAño.Text))
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0201", txtAño.Text & "02" & f_bytUltimoDia("01/02/" & txtAño.Text))
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With
        End If

        ' March uses the fixed range 0301 to 0331 with the same per-month steps as January.
        strSQL = "SELECT val_articulo, iva_articulo, num_factura FROM view_alm_orden_ingreso WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0301' AND '" & f_strSQLTexto(txtAño.Text) & "0331' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "03"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0301", txtAño.Text & "0331")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0301", txtAño.Text & "0331")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With

        End If

    End Sub

    ''' <summary>
    ''' Applies the per-month steps of PrimerTrimestre to April, May and June, with fixed end days
    ''' 30, 31 and 30.
    ''' </summary>
    Private Sub SegundoTrimestre(ByVal CodArticulo As String)
        Dim strCompra1, strCompra2 As String
        Dim dtCompras As DataTable
        Dim strSQL As String
        Dim num_factura1 As String
        Dim num_factura2 As String

        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0401' AND '" & f_strSQLTexto(txtAño.Text) & "0430' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                ' The two-digit month code matches the month of the date range queried above.
                .Cells("mes_reporte").Value = "04"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0401", txtAño.Text & "0430")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0401", txtAño.Text & "0430")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With

        End If

        ' May's range is 0501 to 0531.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0501' AND '" & f_strSQLTexto(txtAño.Text) & "0531' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "05"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0501", txtAño.Text & "0531")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0501", txtAño.Text & "0531")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With

        End If

        ' June's range is 0601 to 0630.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0601' AND '" & f_strSQLTexto(txtAño.Text) & "0630' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "06"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0601", txtAño.Text & "0630")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0601", txtAño.Text & "0630")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With
        End If

    End Sub
    ''' <summary>
    ''' Applies the per-month steps of PrimerTrimestre to July, August and September, with end days
    ''' 31, 31 and 30.
    ''' </summary>
    Private Sub TercerTrimestre(ByVal CodArticulo As String)
        Dim strCompra1, strCompra2 As String
        Dim dtCompras As DataTable
        Dim strSQL As String
        Dim num_factura1 As String
        Dim num_factura2 As String

        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0701' AND '" & f_strSQLTexto(txtAño.Text) & "0731' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "07"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0701", txtAño.Text & "0731")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0701", txtAño.Text & "0731")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With
        End If

        ' August's range is 0801 to 0831.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0801' AND '" & f_strSQLTexto(txtAño.Text) & "0831' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "08"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0801", txtAño.Text & "0831")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0801", txtAño.Text & "0831")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With

        End If

        ' September's range is 0901 to 0930.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "0901' AND '" & f_strSQLTexto(txtAño.Text) & "0930' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "09"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "0901", txtAño.Text & "0930")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "0901", txtAño.Text & "0930")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With

        End If
    End Sub

    ''' <summary>
    ''' Applies the per-month steps of PrimerTrimestre to October, November and December, with end
    ''' days 31, 30 and 31. Column names written in other letter cases still resolve, because
    ''' DataRow column lookup by name ignores case.
    ''' </summary>
    Private Sub CuartoTrimestre(ByVal CodArticulo As String)
        Dim strCompra1, strCompra2 As String
        Dim dtCompras As DataTable
        Dim strSQL As String
        Dim num_factura1 As String
        Dim num_factura2 As String

        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM view_alm_orden_ingreso WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "1001' AND '" & f_strSQLTexto(txtAño.Text) & "1031' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("iva_articulo") <> 0, 1 + (dtCompras.Rows(0).Item("iva_articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("iva_articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("iva_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "10"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "1001", txtAño.Text & "1031")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "1001", txtAño.Text & "1031")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With
        End If

        ' November's range is 1101 to 1130.
        strSQL = "SELECT val_articulo, iva_articulo, num_factura FROM view_alm_orden_ingreso WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "1101' AND '" & f_strSQLTexto(txtAño.Text) & "1130' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("iva_articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("iva_articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("iva_articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "11"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "1101", txtAño.Text & "1130")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "1101", txtAño.Text & "1130")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With
        End If

        ' December's range is 1201 to 1231.
        strSQL = "SELECT val_articulo, IVA_Articulo, num_factura FROM VIEW_ALM_ORDEN_INGRESO WHERE cod_articulo ='" & f_strSQLTexto(CodArticulo) & "' AND fec_ingreso BETWEEN '" & f_strSQLTexto(txtAño.Text) & "1201' AND '" & f_strSQLTexto(txtAño.Text) & "1231' ORDER BY val_articulo "
        dtCompras = SqlS.f_dtDataTable(strSQL, g_strConexion)
        If dtCompras.Rows.Count <> 0 Then
            strCompra1 = Math.Round(dtCompras.Rows(0).Item("val_articulo") * IIf(dtCompras.Rows(0).Item("IVA_Articulo") <> 0, 1 + (dtCompras.Rows(0).Item("IVA_Articulo") / 100), 1), 2)
            num_factura1 = pg.f_strNulo(dtCompras.Rows(0).Item("num_factura"))

            strCompra2 = Math.Round(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("val_articulo")) * IIf(pg.f_dblNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo")) <> 0, 1 + (dtCompras.Rows(dtCompras.Rows.Count - 1).Item("IVA_Articulo") / 100), 1), 2)
            num_factura2 = pg.f_strNulo(dtCompras.Rows(dtCompras.Rows.Count - 1).Item("num_factura"))

            grdDetalle.Rows.Add()
            With grdDetalle.Rows(grdDetalle.RowCount - 1)
                .Cells("tipo_registro").Value = "2"
                .Cells("consecutivo").Value = grdDetalle.RowCount
                .Cells("mes_reporte").Value = "12"
                .Cells("cum").Value = CodArticulo
                .Cells("precio_minimo").Value = Replace(strCompra1, ",", ".")
                .Cells("precio_maximo").Value = Replace(strCompra2, ",", ".")
                .Cells("compra_neta").Value = f_strTotalCompra(CodArticulo, txtAño.Text & "1201", txtAño.Text & "1231")
                .Cells("total_unidades").Value = f_strTotalArticulo(CodArticulo, txtAño.Text & "1201", txtAño.Text & "1231")
                .Cells("factura_minima").Value = num_factura1
                .Cells("factura_maxima").Value = num_factura2
            End With
        End If
    End Sub

    ''' <summary>
    ''' Validates the inputs, builds both output file names, finds the articles to report and runs
    ''' the matching quarter routine for each. It then builds the single entity record from the
    ''' detail rows and the accumulated purchase total.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim strSql As String
        Dim dtfacturas As DataTable
        Dim intFilas As Integer

        ' Validation runs before On Error GoTo, so a failed check returns without touching any
        ' controls.
        If Not f_blnDatosCorrectos() Then Exit Sub

        On Error GoTo Error_btnBuscar_Click

        ' The input panels and the close box are disabled during the search, because DoEvents in
        ' the loop lets the form handle user input between articles.
        grpTrimestre.Enabled = False
        pnlAsignar.Enabled = False
        pnlBuscar.Enabled = False
        Me.ControlBox = False
        ' The total must be zeroed before any quarter routine runs, since each f_strTotalCompra
        ' call adds to it.
        m_dblTotalCompra = 0


        ' The path joins the application folder, the prefix MEDCO, the year with the quarter's
        ' last day chosen by Interaction.Switch, the letters NI, the part of g_strnit before the
        ' hyphen, and .TXT. For example, year 2023, quarter index 1 and a nit of 123-4 give
        ' MEDCO20230630NI123.TXT. A nit without a hyphen makes Left fail, which jumps to the error
        ' handler.
        txtArchivoCompraMedicamento.Text = My.Application.Info.DirectoryPath & "\MEDCO" & Interaction.Switch(cboTrimestre.SelectedIndex = 0, txtAño.Text & "0331", cboTrimestre.SelectedIndex = 1, txtAño.Text & "0630", cboTrimestre.SelectedIndex = 2, txtAño.Text & "0930", cboTrimestre.SelectedIndex = 3, txtAño.Text & "1231") & "NI" & Trim(Microsoft.VisualBasic.Left(g_strnit, InStr(1, g_strnit, "-") - 1)) & ".TXT"
        ' The entity file name follows the same pattern with the prefix MEDEN.
        txtArchivoEntidad.Text = My.Application.Info.DirectoryPath & "\MEDEN" & Interaction.Switch(cboTrimestre.SelectedIndex = 0, txtAño.Text & "0331", cboTrimestre.SelectedIndex = 1, txtAño.Text & "0630", cboTrimestre.SelectedIndex = 2, txtAño.Text & "0930", cboTrimestre.SelectedIndex = 3, txtAño.Text & "1231") & "NI" & Trim(Microsoft.VisualBasic.Left(g_strnit, InStr(1, g_strnit, "-") - 1)) & ".TXT"
        'Traigo los articulos con solo entrada
        strSql = "SELECT cod_articulo FROM view_alm_articulo WHERE cod_subgrupo IN (" & f_strSubgrupo() & ") AND cod_articulo IN (SELECT cod_articulo FROM view_alm_orden_ingreso WHERE fec_ingreso BETWEEN " & Interaction.Switch(cboTrimestre.SelectedIndex = 0, "'" & f_strSQLTexto(txtAño.Text) & "0101' AND '" & f_strSQLTexto(txtAño.Text) & "0331'", cboTrimestre.SelectedIndex = 1, "'" & f_strSQLTexto(txtAño.Text) & "0401' AND '" & f_strSQLTexto(txtAño.Text) & "0630'", cboTrimestre.SelectedIndex = 2, "'" & f_strSQLTexto(txtAño.Text) & "0701' AND '" & f_strSQLTexto(txtAño.Text) & "0930'", cboTrimestre.SelectedIndex = 3, "'" & f_strSQLTexto(txtAño.Text) & "1001' AND '" & f_strSQLTexto(txtAño.Text) & "1231'") & ")"
        ' The query above selects articles in the listed subgroups that have at least one entry in
        ' the quarter's full range, for example 20230401 to 20230630. Only these articles reach
        ' the quarter routines.
        dtfacturas = SqlS.f_dtDataTable(strSql, g_strConexion)

        ' Clearing the detail grid restarts consecutivo numbering at 1.
        grdDetalle.RowCount = 0
        pgb.Value = 0
        ' The progress maximum is the number of articles. Inside the loop, the value is set to the
        ' index of the article just processed.
        pgb.Maximum = dtfacturas.Rows.Count
        stbTotal.Text = "Realizando Búsqueda..."
        pgb.Visible = True
        System.Windows.Forms.Application.DoEvents()

        For intFilas = 0 To dtfacturas.Rows.Count - 1

            ' The quarter index selects the routine, and each call adds zero to three detail rows
            ' for the article.
            Select Case cboTrimestre.SelectedIndex
                Case 0 'PrimerT
                    PrimerTrimestre(dtfacturas.Rows(intFilas).Item("cod_articulo"))
                Case 1 'SegundoT
                    SegundoTrimestre(dtfacturas.Rows(intFilas).Item("cod_articulo"))
                Case 2 'TercerT
                    TercerTrimestre(dtfacturas.Rows(intFilas).Item("cod_articulo"))
                Case 3 'CuartoT
                    CuartoTrimestre(dtfacturas.Rows(intFilas).Item("cod_articulo"))
            End Select
            pgb.Value = intFilas
            ' DoEvents lets the window repaint and the progress bar advance during the long loop.
            System.Windows.Forms.Application.DoEvents()

        Next
        pgb.Visible = False
        grpTrimestre.Enabled = True
        pnlAsignar.Enabled = True
        pnlBuscar.Enabled = True
        Me.ControlBox = True
        stbTotal.Text = "Se encontraron " & grdDetalle.RowCount & " registros."

        ' The entity grid ends up with exactly one record, rebuilt on every search.
        grdEntidad.RowCount = 0
        grdEntidad.Rows.Add()

        With grdEntidad.Rows(grdEntidad.RowCount - 1)
            .Cells("tipo_registro2").Value = "1"
            .Cells("tipo_archivo").Value = "2"
            .Cells("tipo_entidad").Value = "NI"
            ' The entity number is the nit text before the hyphen, and the check digit is its last
            ' character; for example, 123-4 gives 123 and 4.
            .Cells("numero_entidad").Value = Trim(Microsoft.VisualBasic.Left(g_strnit, InStr(1, g_strnit, "-") - 1))
            .Cells("digito_verificacion").Value = Microsoft.VisualBasic.Right(g_strnit, 1)
            .Cells("sucursal_entidad").Value = ""
            .Cells("año").Value = txtAño.Text
            ' Start and end months of the quarter; for example, index 2 gives 07 and 09.
            .Cells("mes_inicial").Value = Interaction.Switch(cboTrimestre.SelectedIndex = 0, "01", cboTrimestre.SelectedIndex = 1, "04", cboTrimestre.SelectedIndex = 2, "07", cboTrimestre.SelectedIndex = 3, "10")
            .Cells("mes_final").Value = Interaction.Switch(cboTrimestre.SelectedIndex = 0, "03", cboTrimestre.SelectedIndex = 1, "06", cboTrimestre.SelectedIndex = 2, "09", cboTrimestre.SelectedIndex = 3, "12")
            ' total_registros equals the number of detail rows. total_compras is the sum built up
            ' by f_strTotalCompra, written with a period.
            .Cells("total_registros").Value = grdDetalle.RowCount
            .Cells("total_compras").Value = Trim(Replace(Str(m_dblTotalCompra), ",", "."))
            .Cells("total_recobros").Value = "0"
        End With
        ' Switches to the second tab only when rows were found. The file group is enabled only
        ' when there are detail rows.
        If grdDetalle.RowCount > 0 Then tbc.SelectedIndex = 1
        grpArchivo.Enabled = (grdDetalle.RowCount > 0)

        Exit Sub
' Any run-time error after On Error GoTo ends up here. pg.f_blnError is called, the locked
' controls and close box are restored, the progress bar is hidden and the file group is disabled.
Error_btnBuscar_Click:
        pg.f_blnError()
        grpTrimestre.Enabled = True
        pnlAsignar.Enabled = True
        pnlBuscar.Enabled = True
        Me.ControlBox = True
        pgb.Visible = False
        grpArchivo.Enabled = False
    End Sub


    ''' <summary>
    ''' Writes the detail grid and the entity grid to the two paths shown in the text boxes, each
    ''' with a comma separator. The second file is written whatever the first call returns.
    ''' </summary>
    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        mdlExportarArchivo.f_blnExportarArchivoPlano(grdDetalle, "", ","c, False, True, Nothing, txtArchivoCompraMedicamento.Text, "csv", True, True)
        mdlExportarArchivo.f_blnExportarArchivoPlano(grdEntidad, "", ","c, False, True, Nothing, txtArchivoEntidad.Text, "csv", True, True)
    End Sub
End Class
