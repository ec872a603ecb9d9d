''' <summary>
''' Lets the user find invoices by a number prefix or a customer-name prefix and pick one, leaving
''' the chosen number in g_strEnviar. btnBuscar_Click checks that the active search box is filled,
''' then calls Buscar. Buscar runs a grouped query over the invoice header, detail and customer
''' tables and fills the grid row by row, updating the status bar and progress bar as it goes. The
''' radio buttons call ActivarObjetos whenever their choice changes. Selecting by button or by
''' double-click copies the current row's number and closes the form, which disposes itself on
''' close.
''' </summary>
Public Class frmFacturaSeleccionar
    ''' <summary>
    ''' Stays Nothing unless a row is selected, because cancelling closes the form without assigning
    ''' it.
    ''' </summary>
    Friend g_strEnviar As String
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Images missing from the shared image list are skipped so the form still loads, and error
        ' trapping is switched back off afterwards.
        On Error Resume Next
        btnBuscar.Image = mdisysfacturacion.img.Images.Item("buscardoc")
        btnSeleccionar.Image = mdisysfacturacion.img.Images.Item("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images.Item("cerrar")

        ' Buscar fills cells by column name instead of binding, so only the designer's columns are
        ' used.
        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub
    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtNumeroFactura.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Once closed, the form cannot be shown again, but plain fields such as g_strEnviar can
        ' still be read.
        Me.Dispose()
    End Sub
    Private Sub Buscar()
        Dim strSQL As String
        Dim lngPtr As Integer = 0
        Dim dtt As DataTable
        Dim strTipoOrden As String = ""

        dgvDatos.RowCount = 0

        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' DoEvents lets the status text repaint before the query blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        ' Returns one row per invoice, where articulos counts detail lines and total sums their
        ' quantities. for_pago 'C' shows as Contado and any other value shows as Crédito.
        ' est_factura is grouped so that the clause added later can test it.
        strSQL = "SELECT alm_factura_encabezado.num_factura, alm_factura_encabezado.fec_factura, tercero.nom_ter, " &
"CASE alm_factura_encabezado.for_pago WHEN 'C' THEN 'Contado' ELSE 'Crédito' END AS pago, " &
"COUNT(alm_factura_detalle.cod_articulo) AS articulos, " &
"SUM(alm_factura_detalle.can_articulo) AS total " &
"FROM alm_factura_encabezado INNER JOIN " &
"alm_factura_detalle ON alm_factura_encabezado.num_factura = alm_factura_detalle.num_factura " &
"INNER JOIN tercero ON alm_factura_encabezado.cod_ter_cliente = tercero.cod_ter " &
"GROUP BY alm_factura_encabezado.num_factura, alm_factura_encabezado.fec_factura, tercero.nom_ter, alm_factura_encabezado.for_pago, alm_factura_encabezado.est_factura "

        If rbtCodigo.Checked = True Then
            ' The prefix goes into HAVING because it follows GROUP BY, and single quotes are
            ' doubled so they stay inside the literal. For example, typing FA matches FA001 and
            ' FA120.
            strSQL = strSQL & "HAVING alm_factura_encabezado.num_factura LIKE '" & Replace(txtNumeroFactura.Text, "'", "''") & "%' "
            strTipoOrden = "alm_factura_encabezado.num_factura"
        ElseIf rbtNombre.Checked = True Then
            strSQL = strSQL & "HAVING nom_ter LIKE '" & Replace(txtCliente.Text, "'", "''") & "%' "
            strTipoOrden = "nom_ter"
        End If

        ' Leaves out invoices whose state is 'E' by extending the HAVING condition built above.
        strSQL = strSQL & " AND alm_factura_encabezado.est_factura<>'E'"

        strSQL = strSQL & "  ORDER BY " & strTipoOrden

        dtt = SqlS.f_dtDataTable(strSQL, g_strConexion)

        If dtt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtt.Rows.Count, 0)
            btnSeleccionar.Enabled = True
        End If

        ' With 3 rows the maximum is 3, and the loop sets the value to 0, 1 and 2, so the bar
        ' never quite fills before it is reset to 0.
        pgb.Maximum = dtt.Rows.Count

        For lngPtr = 0 To dtt.Rows.Count - 1
            dgvDatos.Rows.Add()

            Dim oRow As DataGridViewRow = dgvDatos.Rows(dgvDatos.RowCount - 1)

            oRow.Cells("num_factura").Value = dtt.Rows(lngPtr)("num_factura")
            oRow.Cells("fec_factura").Value = Format(dtt.Rows(lngPtr)("fec_factura"), "dd/MM/yyyy")
            oRow.Cells("nom_ter").Value = dtt.Rows(lngPtr)("nom_ter")
            oRow.Cells("pago").Value = dtt.Rows(lngPtr)("pago")
            oRow.Cells("articulos").Value = dtt.Rows(lngPtr)("articulos")
            oRow.Cells("total").Value = dtt.Rows(lngPtr)("total")

            oRow = Nothing
            pgb.Value = lngPtr
        Next

        pgb.Value = 0
    End Sub
    Private Sub ActivarObjetos()
        ' Passes each text box together with the checked state of its matching radio button.
        pg.ActDes(txtCliente, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNumeroFactura, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")

    End Sub
    Private Sub rbt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtCodigo.CheckedChanged, rbtNombre.CheckedChanged, rbtX.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub dgvDatos_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, so the third of 12 rows reads Registro: 3 de 12.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub
    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub
    Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
        ' Reuses the select handler only when the grid has rows.
        If dgvDatos.RowCount > 0 Then btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
    End Sub
    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        Try
            ' Only the text box for the checked option has to be non-empty.
            If rbtNombre.Checked = True Then
                If txtCliente.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCliente.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked = True Then
                If txtNumeroFactura.Text = "" Then
                    MsgBox("Debe ingresar el número de la factura para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNumeroFactura.Focus()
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
            ' On any failure the progress bar is reset before pg.f_blnError is called.
            pgb.Value = 0
            pg.f_blnError("")
        End Try
    End Sub
    Private Sub btnSeleccionar_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionar.Click
        Try
            ' Takes the value from the num_factura column of the current row, for the caller to
            ' read after Close.
            g_strEnviar = dgvDatos.Item("num_factura", dgvDatos.CurrentRow.Index).Value

            Me.Close()
            Exit Sub
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
