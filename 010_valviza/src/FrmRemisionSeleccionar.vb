''' <summary>
''' Lets the user find sales documents by a number prefix or a client-name prefix, lists
''' per-document quantity totals in a grid, and stores the chosen document number in g_strEnviar.
''' The radio buttons switch which text box is active through ActivarObjetos. btnBuscar_Click checks
''' the active box and then calls Buscar, which runs one grouped query and copies each row into the
''' grid. Selecting a row, by button or double-click, stores the number and closes the form, and
''' closing disposes it.
''' </summary>
Public Class frmRemisionSeleccionar
    ''' <summary>
    ''' Set only in btnSeleccionar_Click, so it keeps its previous value when the form is cancelled.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Resume Next lets loading continue if an image key is missing from the shared list, and
        ' GoTo 0 restores normal error handling afterwards.
        On Error Resume Next
        btnBuscar.Image = mdisysfacturacion.img.Images().Item("buscardoc")
        btnSeleccionar.Image = mdisysfacturacion.img.Images().Item("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images().Item("cerrar")
        ' The grid columns are defined beforehand, and Buscar fills cells by column name, so those
        ' names must match the query's aliases.
        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtNumeroRemision.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form disposes itself when closed, so it cannot be shown again after that.
        Me.Dispose()
    End Sub

    Private Sub Buscar()
        Dim intNumReg As Integer = 0
        Dim rs As DataTable
        Dim strOrden As String = ""
        Dim strSql As String

        ' The grid is cleared first so results from each search do not pile up, and DoEvents
        ' repaints the status text before the query blocks.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        Application.DoEvents()

        ' Returns one row per document, where saldo is requested minus served. For example, detail
        ' lines of 10/4 and 5/5 give articulos 2, totalsolicitado 15, totalatendido 9 and saldo 6.
        ' Codes other than R or C show as Factura. Inner joins drop documents that have no detail
        ' lines or no matching tercero.
        strSql = "SELECT alm_remision_encabezado.num_remision, alm_remision_encabezado.fec_remision, tercero.nom_ter, CASE alm_remision_encabezado.tip_remision WHEN 'R' THEN 'Remisión' WHEN 'C' THEN 'Cotización' ELSE 'Factura' END AS tipomovimiento, COUNT(alm_remision_detalle.cod_articulo) AS articulos, SUM(alm_remision_detalle.can_solicitada) AS totalsolicitado, SUM(alm_remision_detalle.can_atendida) AS totalatendido, SUM(alm_remision_detalle.can_solicitada) - SUM(alm_remision_detalle.can_atendida) AS saldo FROM alm_remision_encabezado INNER JOIN alm_remision_detalle ON alm_remision_encabezado.num_remision = alm_remision_detalle.num_remision INNER JOIN tercero ON alm_remision_encabezado.cod_ter_cliente = tercero.cod_ter GROUP BY alm_remision_encabezado.num_remision, alm_remision_encabezado.fec_remision, tercero.nom_ter, alm_remision_encabezado.tip_remision "

        'Validar tipo de busqueda
        If rbtCodigo.Checked = True Then
            ' The filter goes in HAVING because it follows GROUP BY. Quotes are doubled so the
            ' text stays inside the literal, and the trailing % makes a prefix match, so "12"
            ' matches 12, 120 and 1234.
            strSql = strSql & "HAVING alm_remision_encabezado.num_remision LIKE '" & Replace(txtNumeroRemision.Text, "'", "''") & "%' "
            strOrden = "alm_remision_encabezado.num_remision"
        ElseIf rbtNombre.Checked = True Then
            strSql = strSql & "HAVING nom_ter LIKE '" & Replace(txtCliente.Text, "'", "''") & "%' "
            strOrden = "nom_ter"
        End If
        strSql = strSql & "  ORDER BY " & strOrden

        rs = SqlS.f_dtDataTable(strSql, g_strConexion)
        ' With no rows, Seleccionar is disabled so it cannot read a current row that does not
        ' exist.
        If rs.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(rs.Rows.Count, 0)
            btnSeleccionar.Enabled = True
        End If

        ' The bar's maximum is the row count. Its value follows the loop index and is reset to 0
        ' when the loop ends.
        pgb.Maximum = rs.Rows.Count
        For intNumReg = 0 To rs.Rows.Count - 1  'Recorro todo el DataTable para ir pasando los datos al DataGrid        
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("num_remision").Value = rs.Rows(intNumReg).Item("num_remision")
                .Cells("fec_remision").Value = Format(rs.Rows(intNumReg).Item("fec_remision"), "dd/MM/yyyy")
                .Cells("nom_ter").Value = rs.Rows(intNumReg).Item("nom_ter")
                .Cells("tipomovimiento").Value = rs.Rows(intNumReg).Item("tipomovimiento")
                .Cells("articulos").Value = rs.Rows(intNumReg).Item("articulos")
                .Cells("totalsolicitado").Value = rs.Rows(intNumReg).Item("totalsolicitado")
                .Cells("totalatendido").Value = rs.Rows(intNumReg).Item("totalatendido")
                .Cells("saldo").Value = rs.Rows(intNumReg).Item("saldo")
            End With
            pgb.Value = intNumReg
        Next
        pgb.Value = 0
    End Sub

    Private Sub ActivarObjetos()
        ' Each text box is switched on or off through pg.ActDes according to whether its radio
        ' button is checked.
        pg.ActDes(txtCliente, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNumeroRemision, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCodigo.CheckedChanged, rbtNombre.CheckedChanged, rbtX.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Adding 1 to the index gives a 1-based position, so the third of 40 rows shows "Registro:
        ' 3 de 40".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
        If dgvDatos.RowCount > 0 Then
            btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' Only the box for the checked radio button must be non-empty. If it is empty, a
            ' message is shown, the box is focused, and the method returns without searching.
            If rbtNombre.Checked = True Then
                If txtCliente.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCliente.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked = True Then
                If txtNumeroRemision.Text = "" Then
                    MsgBox("Debe ingresar el número de la factura para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNumeroRemision.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked = True Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar x para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If
            Buscar()
        Catch ex As Exception
            ' On failure the bar is reset and the error goes to pg.f_blnError with an empty
            ' string.
            pgb.Value = 0
            Dim strMd5 As String = ""
            pg.f_blnError(strMd5)
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' Reads num_remision from the current row, and Close then raises FormClosed, which
            ' disposes the form.
            g_strEnviar = dgvDatos.Item("num_remision", dgvDatos.CurrentRow.Index).Value
            Me.Close()
        Catch ex As Exception
            Dim strMd5 As String = ""
            pg.f_blnError(strMd5)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Closes without touching g_strEnviar.
        Me.Close()
    End Sub

End Class
