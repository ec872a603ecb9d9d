''' <summary>
''' Prints a stock-by-group report: it stages the latest kardex balance of each article into
''' alm_existencia_grupo_subgrupo, shows a report over those staged rows, then deletes them.
''' Accepting the form checks permissions and validates the inputs, then dispatches on
''' m_strReporteOpcion, which the Load handler sets to "Existencia grupo". ExistenciaGrupoResumen
''' calls GuardarExistenciaGrupoImprimir first, which sets m_lngIdeRegistro and writes the rows.
''' f_strDondeGrupo later filters on that same id, so staging must run before the report query. The
''' date filter (f_strDonde) limits which kardex rows are read, and the group, subgroup and
''' zero-balance filters (f_strDondeGrupo) limit which staged rows are shown.
''' </summary>
Public Class frmExistenciaGrupoImprimir
    Private m_strSQL As String
    ''' <summary>
    ''' Receives the report selection formula built by f_strDonde alongside its SQL WHERE clause.
    ''' </summary>
    Private m_strReporte As String
    ''' <summary>
    ''' Chooses the report run by btnAceptar_Click; only "Existencia grupo" starts a report there.
    ''' </summary>
    Private m_strReporteOpcion As String
    ''' <summary>
    ''' Run id written into every staged row and used to filter and then delete this run's rows.
    ''' </summary>
    Friend m_lngIdeRegistro As Long
    ''' <summary>
    ''' Loads the group combo from alm_grupo, showing "code -&gt; name" and keeping cod_grupo as the
    ''' item value.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)
        ' A blank first item lets the user pick no group; the blank text is what validation and
        ' f_strDondeGrupo test for.
        cboGrupo.Items.Insert(0, New ItemData("", ""))

    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Cursor.Current = Cursors.WaitCursor
        ' Select permission is required on both the income and the outgoing order modules; failing
        ' either closes the form without printing.
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect Then
            Me.Close()
            Return
        End If
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion).PermisoSelect Then
            Me.Close()
            Return
        End If
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If
        ' Reached only after validation succeeds, since a False result exits above.
        Select Case m_strReporteOpcion
            Case "Existencia grupo"
                ExistenciaGrupoResumen()
            Case "Resumen por contratista"
        End Select

    End Sub
    ''' <summary>
    ''' Each failing check exits without setting a result, so the function returns False by default
    ''' and focuses the offending control; True is returned only when every enabled check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If tabImprimir.TabPages(0).Enabled Then
            If chkFecha.CheckState = CheckState.Checked Then
                If Not IsDate(mskFechaDesde.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    Me.tabImprimir.SelectedIndex = 0
                    mskFechaDesde.Focus()
                    Exit Function
                End If
                If Not IsDate(mskFechaHasta.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    Me.tabImprimir.SelectedIndex = 0
                    mskFechaHasta.Focus()
                    Exit Function
                End If

            End If

            If chkGrupo.CheckState = CheckState.Checked Then
                If cboGrupo.Text = "" Then
                    MsgBox("Debe seleccionar un grupo.", MsgBoxStyle.Information, g_strApp)
                    cboGrupo.Focus()
                    Exit Function
                End If

            End If

        End If
        Return True
    End Function
    ''' <summary>
    ''' Releases the form's resources as soon as it closes, whichever way it was closed.
    ''' </summary>
    Private Sub frmExistenciaGrupoImprimir_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Private Sub frmExistenciaGrupoImprimir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_strReporteOpcion = "Existencia grupo"
        With Me.tabImprimir
            .SelectedIndex = 0
            .TabPages(0).Enabled = True
        End With
        ' Errors are ignored here so a missing image in the shared list does not stop the form
        ' from loading.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("Ok")
        Me.btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds the kardex date filter, or returns an empty string when the date box is unchecked.
    ''' strDonde1 and strDonde start empty, so the first condition always takes the WHERE/brace
    ''' form.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strDonde As String
        Dim strDonde1 As String
        strDonde = ""
        strDonde1 = ""
        If Me.tabImprimir.TabPages(0).Enabled Then
            If chkFecha.CheckState = CheckState.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                ' Both bounds are sent as yyyyMMdd text, so a dd/mm/aaaa entry is reordered to
                ' year, month, day before being compared to fec_movimiento; BETWEEN includes both
                ' ends.
                strDonde = strDonde & "fec_movimiento BETWEEN '" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "' AND '" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "'"
                'strDonde1
                If strDonde1 <> "" Then
                    strDonde1 = strDonde1 & "  AND {alm_kardex.fec_movimiento} >= DATE(" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & ") AND {alm_kardex.fec_movimiento} <= DATE(" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & ") "
                Else
                    ' Same range written in report formula syntax with DATE(...) on the kardex
                    ' field.
                    strDonde1 = strDonde1 & "{alm_kardex.fec_movimiento} >= DATE(" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & ") AND {alm_kardex.fec_movimiento} <= DATE(" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & ") "
                End If

            End If
        End If
        ' Side effect: the formula is stored in the field while only the SQL clause is returned.
        Me.m_strReporte = strDonde1
        Return strDonde
    End Function
    ''' <summary>
    ''' The main window is disabled while staging and viewing; both the normal path and any error
    ''' reach L0, which enables it again.
    ''' </summary>
    Private Sub ExistenciaGrupoResumen()
        On Error GoTo L0
        mdisysalmacen.Enabled = False

        ' Must run first: it assigns m_lngIdeRegistro and inserts the rows that the report's data
        ' source query below reads.
        Call GuardarExistenciaGrupoImprimir()
        Dim objReporte As frmReporteNet = My.Forms.frmReporteNet
        Cursor.Current = Cursors.Arrow
        objReporte.Text = "Existencias grupos - subgrupos"
        With objReporte.g_Reporte
            ' The details box chooses between two report layouts over the same staged data.
            If chkDetalles.CheckState = CheckState.Checked Then
                .Load(My.Application.Info.DirectoryPath & "\Reportes\existencia_consumo_grupo_subgrupo_detalles.rpt")
            Else
                .Load(My.Application.Info.DirectoryPath & "\Reportes\existencia_consumo_grupo_subgrupo.rpt")
            End If

            ' Formula field text is report formula source, so each value is wrapped in single
            ' quotes to become a string literal.
            .DataDefinition.FormulaFields.Item("entidad").Text = "'" & g_strNombreEntidad & "'"
            .DataDefinition.FormulaFields.Item("informacion").Text = "'" & g_strInformacion & "'"
            If chkFecha.CheckState = CheckState.Checked Then
                .DataDefinition.FormulaFields.Item("desde").Text = "'" & Format(CDate(mskFechaDesde.Text), "dd/MM/yyyy") & "'"
                .DataDefinition.FormulaFields.Item("hasta").Text = "'" & Format(CDate(mskFechaHasta.Text), "dd/MM/yyyy") & "'"

            End If
            ' f_strDondeGrupo always ends with the ide_registro condition, so the report only ever
            ' sees rows staged by this run.
            .SetDataSource(f_dtDataTable("SELECT * FROM alm_existencia_grupo_subgrupo " & f_strDondeGrupo(), g_strConexion))
        End With
        Cursor.Current = Cursors.Arrow
        ' ShowDialog blocks until the viewer closes, so the cleanup below runs only after the user
        ' is done with the report.
        objReporte.ShowDialog()
        objReporte = Nothing
        'Crear entidad transaccional.
        g_Transaccion = cn.BeginTransaction()
        'Borrar preliminarmente si existe
        f_intSQL("DELETE FROM alm_existencia_grupo_subgrupo WHERE ide_registro ='" & m_lngIdeRegistro & "'", cn, g_Transaccion)

        ' Also removes staged rows whose fec_registro is earlier than today.
        f_intSQL("DELETE FROM alm_existencia_grupo_subgrupo WHERE fec_registro < CAST(getdate() AS DATE)", cn, g_Transaccion)

        g_Transaccion.Commit()
' Shared exit for success and error; f_blnError handles any error recorded by On Error GoTo.
L0:
        mdisysalmacen.Enabled = True
        f_blnError()
    End Sub
    ''' <summary>
    ''' For each article with kardex rows in the date range, copies its most recent balance and its
    ''' group data into the staging table.
    ''' </summary>
    Private Sub GuardarExistenciaGrupoImprimir()
        On Error GoTo L0
        Dim dtbInventario As System.Data.DataTable
        Dim dtbDatos As System.Data.DataTable
        Dim dtbArticulo As System.Data.DataTable
        ' Timer returns seconds since midnight with a fraction; assigning it to a Long rounds it
        ' to a whole number of seconds.
        m_lngIdeRegistro = DateAndTime.Timer
        Dim strSQL As String
        Dim intFila As Integer
        ' The highest ide_inventario per article is taken as that article's latest movement within
        ' the filter.
        dtbInventario = f_dtDataTable("SELECT cod_articulo, max(ide_inventario) as ide_inventario  FROM alm_kardex " & Me.f_strDonde() & "GROUP BY cod_articulo ", g_strConexion)
        If dtbInventario.Rows.Count > 0 Then
            For intFila = 0 To dtbInventario.Rows.Count - 1
                ' Loads the full kardex row for that latest movement; its can_existencia and
                ' val_promedio are the values staged.
                dtbDatos = f_dtDataTable("SELECT * FROM alm_kardex WHERE ide_inventario ='" & Replace(dtbInventario.Rows(intFila).Item("ide_inventario").ToString, "'", "''") & "'", g_strConexion)
                dtbArticulo = f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & Replace(dtbInventario.Rows(intFila).Item("cod_articulo").ToString, "'", "''") & "'", g_strConexion)
                ' Every value, numbers included, is inserted as a quoted literal; text taken from
                ' the article view has its single quotes doubled.
                strSQL = "INSERT INTO alm_existencia_grupo_subgrupo" & _
                "(ide_registro, fec_registro, cod_articulo, nom_articulo, cod_subgrupo, nom_subgrupo, cod_grupo, nom_grupo, can_articulo, cantidad, valor_promedio) " & _
                "VALUES('"
                strSQL = strSQL & m_lngIdeRegistro & "','"
                strSQL = strSQL & Format(Now, "yyyyMMdd") & "','"
                strSQL = strSQL & Replace(dtbArticulo.Rows(0).Item("cod_articulo").ToString, "'", "''") & "','"
                strSQL = strSQL & Replace(dtbArticulo.Rows(0).Item("nom_articulo").ToString, "'", "''") & "','"
                strSQL = strSQL & Replace(dtbArticulo.Rows(0).Item("cod_subgrupo").ToString, "'", "''") & "','"
                strSQL = strSQL & Replace(dtbArticulo.Rows(0).Item("nom_subgrupo").ToString, "'", "''") & "','"
                strSQL = strSQL & Replace(dtbArticulo.Rows(0).Item("cod_grupo").ToString, "'", "''") & "','"
                strSQL = strSQL & Replace(dtbArticulo.Rows(0).Item("nom_grupo").ToString, "'", "''") & "','"
                ' Str writes numbers with a period as the decimal separator whatever the regional
                ' settings; the same balance fills both can_articulo and cantidad.
                strSQL = strSQL & Str(dtbDatos.Rows(0).Item("can_existencia")) & "','"
                strSQL = strSQL & Str(dtbDatos.Rows(0).Item("can_existencia")) & "','"
                strSQL = strSQL & Str(dtbDatos.Rows(0).Item("val_promedio")) & "')"

                ' Each row is committed in its own transaction, so rows inserted before an error
                ' stay in the table.
                g_Transaccion = cn.BeginTransaction()
                f_intSQL(strSQL, cn, g_Transaccion)
                g_Transaccion.Commit()

            Next
        End If
L0:
        f_blnError()
    End Sub
    ''' <summary>
    ''' Enables both date boxes only while the date box is checked.
    ''' </summary>
    Private Sub activarObjetos()
        ActDes(Me.mskFechaDesde, chkFecha.CheckState = CheckState.Checked)
        ActDes(Me.mskFechaHasta, chkFecha.CheckState = CheckState.Checked)
    End Sub
    Private Sub chkNumero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        activarObjetos()
    End Sub

    Private Sub chkFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFecha.CheckedChanged
        activarObjetos()
    End Sub

    Private Sub chkDependencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        activarObjetos()
    End Sub

    Private Sub chkTipoCorrespondencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        activarObjetos()
    End Sub
    Private Sub rbtRemitente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_strReporteOpcion = "Resumen por contratista"
        tabFecha.Enabled = True
    End Sub
    Private Sub chkCuentaDebito_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        activarObjetos()
    End Sub
    Private Sub rbtPendientePoliza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_strReporteOpcion = "Pendiente poliza"
        tabFecha.Enabled = False
    End Sub
    Private Sub chkCuentaCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        activarObjetos()
    End Sub
    Private Sub rbtResumenMovimiento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtResumenMovimiento.CheckedChanged
        m_strReporteOpcion = "Contrato resumen"
    End Sub
    ''' <summary>
    ''' Reloads subgroups for the chosen group, filtering on the group's item value with quotes
    ''' doubled.
    ''' </summary>
    Private Sub cboGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGrupo.SelectedIndexChanged
        If cboGrupo.Text <> "" Then
            LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = ALM_GRUPO.Cod_Grupo", "cod_subgrupo + ' -> ' + nom_subgrupo", "cod_subgrupo", "alm_grupo.cod_grupo ='" & Replace(CStr(cboGrupo.Items(cboGrupo.SelectedIndex).itemdata), "'", "''") & "'", "nom_subgrupo", cboSubgrupo, g_strConexion, -1)
            ' As with groups, a blank first item means no subgroup filter.
            cboSubgrupo.Items.Insert(0, New ItemData("", ""))
        Else
            ' Clearing the group only blanks the subgroup text; the list from the previous group
            ' stays loaded.
            cboSubgrupo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Group and subgroup combos are enabled or disabled together with the group box.
    ''' </summary>
    Private Sub chkGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGrupo.Click
        ActDes(cboGrupo, Me.chkGrupo.CheckState = CheckState.Checked)
        ActDes(cboSubgrupo, Me.chkGrupo.CheckState = CheckState.Checked)
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause for the staged rows; each condition joins with WHERE or AND
    ''' depending on whether strDonde is still empty.
    ''' </summary>
    Private Function f_strDondeGrupo() As String
        Dim strDonde As String
        strDonde = ""
        If Me.tabImprimir.TabPages(0).Enabled Then
            If chkGrupo.CheckState = CheckState.Checked Then
                If cboGrupo.Text <> "" Then
                    If strDonde <> "" Then
                        strDonde = strDonde & " AND "
                    Else
                        strDonde = strDonde & " WHERE "
                    End If
                    strDonde = strDonde & "alm_existencia_grupo_subgrupo.cod_grupo= '" & Replace(CStr(cboGrupo.Items(cboGrupo.SelectedIndex).itemdata), "'", "''") & "'"

                End If
                'cod_subgrupo
                If cboSubgrupo.Text <> "" Then
                    If strDonde <> "" Then
                        strDonde = strDonde & " AND "
                    Else
                        strDonde = strDonde & " WHERE "
                    End If
                    strDonde = strDonde & "alm_existencia_grupo_subgrupo.cod_subgrupo='" & Replace(CStr(cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata), "'", "''") & "'"
                End If
            End If
            'movimiento
            If chkSaldoCero.CheckState = CheckState.Unchecked Then
                ' With the zero-balance box unchecked, articles whose staged balance is zero are
                ' left out.
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                Else
                    strDonde = strDonde & " WHERE "
                End If
                strDonde = strDonde & "alm_existencia_grupo_subgrupo.can_articulo <> '0'"
            End If
        End If
        ' The run id condition is appended even when no other filter applies. For example, with
        ' group A1, no subgroup and zero balances hidden, the result is " WHERE ...cod_grupo= 'A1'
        ' AND ...can_articulo <> '0' AND ...ide_registro = " followed by the run id.
        If strDonde <> "" Then
            strDonde = strDonde & " AND "
        Else
            strDonde = strDonde & " WHERE "
        End If
        strDonde = strDonde & "alm_existencia_grupo_subgrupo.ide_registro = " & m_lngIdeRegistro

        Return strDonde
    End Function
    ''' <summary>
    ''' Combo enabling for this box is done in chkGrupo_Click instead.
    ''' </summary>
    Private Sub chkGrupo_CheckedChanged(sender As Object, e As EventArgs) Handles chkGrupo.CheckedChanged
    End Sub
End Class
