' Lets the user look up a quotation and pick one. Radio buttons choose the search mode, and Buscar
' runs a grouped query over quotation headers, details and customers, then fills the unbound grid
' row by row. Choosing a row, by button or double-click, copies its quotation number into
' g_strEnviar and closes the form. Cancel closes without touching that field. The form disposes
' itself on close, so callers read g_strEnviar afterwards and cannot show the same instance again.
Imports valviza
Namespace Global.facturacion
Public Class frmCotizacionSeleccionar
    ''' <summary>
    ''' Holds the chosen quotation number and is written only by btnSeleccionar_Click, just before
    ''' Close.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Any error while assigning the button images is skipped so the form still loads, and On
        ' Error GoTo 0 restores normal handling afterwards.
        On Error Resume Next

        btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
        btnSeleccionar.Image = mdisysfacturacion.img.Images("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images("cerrar")

        ' Buscar adds grid rows by hand into the designer's columns, so automatic column
        ' generation stays off.
        dgvDatos.AutoGenerateColumns = False

        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtNumeroCotizacion.Focus()
    End Sub
    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub Buscar()
        Dim strSql As String
        Dim intx As Integer = 0
        Dim tblDatos As DataTable
        Dim strOrderBy As String = "alm_cotizacion_encabezado.num_cotizacion"

        ' Clears the previous results and status first, and DoEvents lets the status text repaint
        ' before the blocking query runs.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        System.Windows.Forms.Application.DoEvents()

        ' Filters are appended as HAVING because they follow GROUP BY. "articulos" counts detail
        ' lines and "total" sums their quantities.
        strSql = "SELECT alm_cotizacion_encabezado.num_cotizacion, alm_cotizacion_encabezado.fec_cotizacion, tercero.nom_ter, CASE alm_cotizacion_encabezado.for_pago WHEN 'C' THEN 'Contado' ELSE 'Crédito' END AS pago, COUNT(alm_cotizacion_detalle.cod_articulo) AS articulos, SUM(alm_cotizacion_detalle.can_articulo) AS total FROM alm_cotizacion_encabezado INNER JOIN alm_cotizacion_detalle ON alm_cotizacion_encabezado.num_cotizacion = alm_cotizacion_detalle.num_cotizacion INNER JOIN tercero ON alm_cotizacion_encabezado.cod_ter_cliente = tercero.cod_ter GROUP BY alm_cotizacion_encabezado.num_cotizacion, alm_cotizacion_encabezado.fec_cotizacion, tercero.nom_ter, alm_cotizacion_encabezado.for_pago "
        ' LIKE with a trailing % matches a prefix, and doubling single quotes keeps a name such as
        ' D'Angelo a valid literal. When rbtX is checked, neither branch runs, so every quotation
        ' comes back ordered by number.
        If rbtCodigo.Checked = True Then
            strSql = strSql & "HAVING alm_cotizacion_encabezado.num_cotizacion LIKE '" & txtNumeroCotizacion.Text.Replace("'", "''") & "%' "
            strOrderBy = "alm_cotizacion_encabezado.num_cotizacion"
        ElseIf rbtNombre.Checked = True Then
            strSql = strSql & "HAVING nom_ter LIKE '" & txtCliente.Text.Replace("'", "''") & "%' "
            strOrderBy = "nom_ter"
        End If

        strSql = strSql & "  ORDER BY " & strOrderBy

        tblDatos = SqlS.f_dtDataTable(strSql, mdlVariable.g_strConexion)
        ' On an empty result the select button is disabled, so btnSeleccionar_Click is not
        ' reachable by button with an empty grid.
        If tblDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(tblDatos.Rows.Count, 0)
            btnSeleccionar.Enabled = True
        End If

        ' Value is set to the zero-based index, so the bar reaches Maximum minus 1 and is then
        ' reset to 0. With no rows, Maximum is 0 and the loop is skipped.
        pgb.Maximum = tblDatos.Rows.Count

        For intx = 0 To tblDatos.Rows.Count - 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("num_cotizacion").Value = tblDatos.Rows(intx)("num_cotizacion")
                .Cells("fec_cotizacion").Value = Format(tblDatos.Rows(intx)("fec_cotizacion"), "dd/MM/yyyy")
                .Cells("nom_ter").Value = tblDatos.Rows(intx)("nom_ter")
                .Cells("pago").Value = tblDatos.Rows(intx)("pago")
                .Cells("articulos").Value = tblDatos.Rows(intx)("articulos")
                .Cells("total").Value = tblDatos.Rows(intx)("total")
            End With
            pgb.Value = intx
        Next
        pgb.Value = 0
    End Sub

    Private Sub ActivarObjetos()
        ' Runs after every radio-button change, passing each text box together with its own radio
        ' button's checked state.
        pg.ActDes(txtCliente, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNumeroCotizacion, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCodigo.CheckedChanged, rbtNombre.CheckedChanged, rbtX.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows the 1-based position, for example the third of 10 rows gives "Registro: 3 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
        ' Avoids reading CurrentRow on an empty grid.
        If dgvDatos.RowCount > 0 Then
            btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The checked mode's text box must be non-empty before searching. Any exception from the
        ' query resets the progress bar and goes to f_blnError.
        Try
            If rbtNombre.Checked = True Then
                If txtCliente.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCliente.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked = True Then
                If txtNumeroCotizacion.Text = "" Then
                    MsgBox("Debe ingresar el número de la cotización para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNumeroCotizacion.Focus()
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
            pgb.Value = 0
            f_blnError("")
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' If there is no current row, the exception is caught and the form stays open with
            ' g_strEnviar unchanged.
            g_strEnviar = dgvDatos("num_cotizacion", dgvDatos.CurrentRow.Index).Value
            Close()
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub
    
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

End Class
End Namespace
