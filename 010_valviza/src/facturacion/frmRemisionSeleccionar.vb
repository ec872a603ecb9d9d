' Searches remission headers joined to their detail lines and customer, and lets the user pick
' one. The radio buttons switch which search box is active through ActivarObjetos. btnBuscar_Click
' checks that the active box is filled, then calls Buscar, which rebuilds the grid from a grouped
' query. Choosing a row by double-click or btnSeleccionar stores its num_remision in g_strEnviar
' and closes the form. btnCancelar closes the form without touching g_strEnviar.
Imports valviza
Namespace Global.facturacion
Public Class frmRemisionSeleccionar
    ''' <summary>
    ''' Holds the form's only result, the chosen remission number; it is assigned only in
    ''' btnSeleccionar_Click.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are ignored so a missing image key cannot stop the form from loading; GoTo 0
        ' turns normal error handling back on.
        On Error Resume Next
        Me.btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
        Me.btnSeleccionar.Image = mdisysfacturacion.img.Images("aceptar")
        Me.btnCancelar.Image = mdisysfacturacion.img.Images("cerrar")
        ' Buscar adds rows by hand and addresses cells by the designer column names, so no columns
        ' may be generated from data.
        Me.dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.txtNumeroRemision.Focus()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Buscar()
        Dim strSql As String
        Dim intI As Integer = 0
        Dim dtt As DataTable
        Dim strOrdenar As String = ""

        ' Clears earlier results before each search.
        Me.dgvDatos.RowCount = 0
        Me.stbTotalRegistros.Text = ""
        Me.stbRegistroXdeY.Text = ""
        Me.stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status text repaint before the query blocks the UI thread.
        Application.DoEvents()

        ' One row per remission, with detail totals summed. The INNER JOIN to detail drops headers
        ' that have no lines. saldo is requested minus attended, e.g. 10 requested and 4 attended
        ' gives 6. tip_remision R shows as Remisión, C as Cotización and any other value as
        ' Factura.
        strSql = "SELECT alm_remision_encabezado.num_remision, " & _
                            "alm_remision_encabezado.fec_remision, " & _
                            "tercero.nom_ter, " & _
                            "CASE alm_remision_encabezado.tip_remision WHEN 'R' THEN 'Remisión' WHEN 'C' THEN 'Cotización' ELSE 'Factura' END AS tipomovimiento, " & _
                            "COUNT(alm_remision_detalle.cod_articulo) AS articulos, " & _
                            "SUM(alm_remision_detalle.can_solicitada) AS totalsolicitado, " & _
                            "SUM(alm_remision_detalle.can_atendida) AS totalatendido, " & _
                            "SUM(alm_remision_detalle.can_solicitada) - SUM(alm_remision_detalle.can_atendida) AS saldo " & _
                        "FROM alm_remision_encabezado " & _
                            "INNER JOIN alm_remision_detalle ON alm_remision_encabezado.num_remision = alm_remision_detalle.num_remision " & _
                            "INNER JOIN tercero ON alm_remision_encabezado.cod_ter_cliente = tercero.cod_ter " & _
                        "GROUP BY alm_remision_encabezado.num_remision, alm_remision_encabezado.fec_remision, " & _
                            "tercero.nom_ter, alm_remision_encabezado.tip_remision "

        ' The filter is a prefix LIKE placed in HAVING because it follows GROUP BY; single quotes
        ' are doubled so typed text stays inside the literal.
        If Me.rbtCodigo.Checked Then
            strSql = strSql & "HAVING alm_remision_encabezado.num_remision LIKE '" & Replace(Me.txtNumeroRemision.Text, "'", "''") & "%' "
            strOrdenar = "alm_remision_encabezado.num_remision"
        ElseIf Me.rbtNombre.Checked Then
            strSql = strSql & "HAVING nom_ter LIKE '" & Replace(Me.txtCliente.Text, "'", "''") & "%' "
            strOrdenar = "nom_ter"
        End If
        strSql = strSql & " " & _
                     " ORDER BY " & strOrdenar

        dtt = SqlS.f_dtDataTable(strSql, g_strConexion)
        If dtt.Rows.Count = 0 Then
            Me.stbTotalRegistros.Text = "No se encontraron coincidencias"
            Me.btnSeleccionar.Enabled = False
        Else
            Me.stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtt.Rows.Count, 0)
            Me.btnSeleccionar.Enabled = True
        End If
        ' intI runs from 0 to Count-1, so the progress value never exceeds this Maximum.
        Me.pgb.Maximum = dtt.Rows.Count
        For intI = 0 To dtt.Rows.Count - 1
            Me.dgvDatos.Rows.Add()
            With Me.dgvDatos.Rows(Me.dgvDatos.RowCount - 1)
                .Cells("num_remision").Value = dtt.Rows(intI).Item("num_remision")
                ' Stored as dd/MM/yyyy text, so this column holds strings, not dates.
                .Cells("fec_remision").Value = Format(dtt.Rows(intI).Item("fec_remision"), "dd/MM/yyyy")
                .Cells("nom_ter").Value = dtt.Rows(intI).Item("nom_ter")
                .Cells("tipomovimiento").Value = dtt.Rows(intI).Item("tipomovimiento")
                .Cells("articulos").Value = dtt.Rows(intI).Item("articulos")
                .Cells("totalsolicitado").Value = dtt.Rows(intI).Item("totalsolicitado")
                .Cells("totalatendido").Value = dtt.Rows(intI).Item("totalatendido")
                .Cells("saldo").Value = dtt.Rows(intI).Item("saldo")
            End With
            Me.pgb.Value = intI
        Next
        ' Resets the bar once filling is finished.
        Me.pgb.Value = 0
    End Sub

    Private Sub ActivarObjetos()
        ' Ties each search box to the checked state of its own radio button, so only one box is
        ' usable at a time.
        pg.ActDes(Me.txtCliente, Me.rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(Me.txtNumeroRemision, Me.rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(Me.txtX, Me.rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtX.CheckedChanged, rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged
        Me.ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, e.g. index 0 in a grid of 5 rows gives "Registro: 1 de 5".
        Me.stbRegistroXdeY.Text = "Registro: " & FormatNumber(Me.dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(Me.dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        Me.stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
        ' Keeps a double-click on an empty grid from trying to select a row.
        If Me.dgvDatos.RowCount > 0 Then
            Me.btnSeleccionar_Click(Me.btnSeleccionar, New System.EventArgs)
        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Try

            ' An empty box for the active mode shows a message, returns focus to that box and
            ' skips the query.
            If rbtNombre.Checked = True Then
                If Me.txtCliente.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", vbInformation, g_strApp)
                    Me.txtCliente.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked = True Then
                If Me.txtNumeroRemision.Text = "" Then
                    MsgBox("Debe ingresar el número de la factura para realizar la búsqueda.", vbInformation, g_strApp)
                    Me.txtNumeroRemision.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked = True Then
                If Me.txtX.Text = "" Then
                    MsgBox("Debe ingresar x para realizar la búsqueda.", vbInformation, g_strApp)
                    Me.txtX.Focus()
                    Exit Sub
                End If
            End If

            Call Buscar()

        Catch ex As Exception
            ' Resets the progress bar when Buscar fails partway through filling.
            Me.pgb.Value = 0
            pg.f_blnError("")
        End Try
    End Sub


    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        Try
            ' With no current row this throws; the Catch reports it and the form stays open with
            ' g_strEnviar unchanged.
            g_strEnviar = CStr(Me.dgvDatos.Item("num_remision", Me.dgvDatos.CurrentRow.Index).Value)
            Me.Close()
        Catch ex As Exception
            pg.f_blnError("")
        End Try

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes the form without setting g_strEnviar.
        Me.Close()
    End Sub

End Class
End Namespace
