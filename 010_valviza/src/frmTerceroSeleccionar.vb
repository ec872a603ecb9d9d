''' <summary>
''' Modal lookup for records in the tercero table. The user searches either by NIT prefix or by name
''' substring, and the matches are listed in the grid. Choosing a row, by button or double-click,
''' stores that row's NIT in g_strEnviar and closes the form; cancelling closes it without touching
''' g_strEnviar. The caller sets blnVisibleRepresentante before showing the form to decide whether
''' the rep_legal column appears. Each search clears the grid and fills it row by row while
''' advancing the progress bar and status text.
''' </summary>
Public Class frmTerceroSeleccionar
    Friend g_strEnviar As String
    Friend blnVisibleRepresentante As Boolean

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Missing image keys are ignored so the form still loads; error handling is restored right
        ' after.
        On Error Resume Next
        btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
        btnSeleccionar.Image = mdisysfacturacion.img.Images("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images("cerrar")

        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If blnVisibleRepresentante = False Then
            dgvDatos.Columns("rep_legal").Visible = False
        End If
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub


    Private Sub Buscar()

        Dim intLinea As Integer = 0
        Dim strSql As String
        Dim dtDatos As DataTable
        Dim strOrden As String = ""

        ' Clears the previous search's rows before refilling.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status text repaint before the query blocks the UI thread.
        Application.DoEvents()

        ' The trailing AND is completed by the radio-button branch that follows.
        strSql = "SELECT cod_ter, nit_ter, nom_ter, rep_legal, cod_tipo FROM tercero WHERE cod_ter <> '00000' AND "

        If rbtCodigo.Checked = True Then
            ' Doubling single quotes keeps the input inside the SQL literal. A prefix match, so
            ' typing 80 matches 800123.
            strSql += "nit_ter LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' "
            strOrden = "nit_ter"
        ElseIf rbtNombre.Checked = True Then
            ' A substring match, so the text may appear anywhere in the name.
            strSql += "nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' "
            strOrden = "nom_ter"
        End If

        strSql += "  ORDER BY " & strOrden

        dtDatos = SqlS.f_dtDataTable(strSql, g_strConexion)

        If dtDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtDatos.Rows.Count, 0)
            btnSeleccionar.Enabled = True
        End If

        pgb.Maximum = dtDatos.Rows.Count

        For intLinea = 0 To dtDatos.Rows.Count - 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("ide_").Value = dtDatos.Rows(intLinea).Item("cod_ter")
                .Cells("cod_").Value = dtDatos.Rows(intLinea).Item("nit_ter")
                .Cells("nom_").Value = dtDatos.Rows(intLinea).Item("nom_ter")
                .Cells("rep_legal").Value = dtDatos.Rows(intLinea).Item("rep_legal")
            End With
            ' The value runs from 0 to count minus 1 against a Maximum of count, then is reset
            ' after the loop.
            pgb.Value = intLinea
        Next

        pgb.Value = 0

    End Sub


    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub


    ''' <summary>
    ''' Any radio change reapplies ActivarObjetos to all three text box and radio pairs.
    ''' </summary>
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNombre.CheckedChanged, rbtX.CheckedChanged, rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' The index is 0-based, so the first of 25 rows shows Registro: 1 de 25.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_DoubleClick(sender As Object, e As EventArgs) Handles dgvDatos.DoubleClick
        ' Without this guard, selecting from an empty grid would have no current row.
        If dgvDatos.RowCount > 0 Then
            btnSeleccionar_Click(btnSeleccionar, New EventArgs)
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            Buscar()
        Catch ex As Exception
            ' Resets the bar if the search failed partway through the fill.
            pgb.Value = 0
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' The cod_ cell holds nit_ter, not cod_ter, so the caller receives the NIT.
            g_strEnviar = CStr(dgvDatos("cod_", dgvDatos.CurrentRow.Index).Value)
            Me.Close()
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


End Class
