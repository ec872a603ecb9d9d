''' <summary>
''' Searches TERCERO records with cod_tipo 'T' and est_tercero '1' or '2', fills a grid with them
''' and lets the user pick one. The checked option button decides two things: which text box is
''' enabled and which filter and sort order the query uses. btnBuscar_Click checks that the matching
''' text box is not empty and then calls Buscar, which clears the grid and loads the rows. A
''' double-click or btnSeleccionar copies the current row's cod_ cell into g_strEnviar and closes
''' the form, so the caller reads g_strEnviar after closing. Cancelling leaves g_strEnviar
''' unchanged.
''' </summary>
Public Class frmTerceroSeleccionar
    ''' <summary>
    ''' Holds the nit_ter value of the chosen row, because Buscar puts nit_ter in the cod_ column,
    ''' not cod_ter.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors are ignored here, so a failure in these lines does not stop the form from
        ' loading.
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscardoc16
        btnSeleccionar.Image = My.Resources.aceptar
        btnCancelar.Image = My.Resources.cerrar16
        ' With AutoGenerateColumns off, the grid keeps its designed columns ide_, cod_ and nom_,
        ' which Buscar fills by name.
        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Buscar()
        Dim strSQL As String
        Dim intConta As Integer = 0
        Dim dtb As DataTable
        Dim strOrderBy As String = ""

        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' DoEvents lets the status text show before the query blocks the form.
        Application.DoEvents()

        strSQL = "SELECT " &
                "TERCERO.cod_ter, " &
                "TERCERO.nit_ter, " &
                "TERCERO.nom_ter, " &
                "TERCERO.pri_apellido, " &
                "TERCERO.seg_apellido, " &
                "TERCERO.pri_nombre, " &
                "TERCERO.otr_nombre " &
                "FROM TERCERO LEFT OUTER JOIN " &
                "thu_hoja_vida_tercero ON TERCERO.cod_ter = thu_hoja_vida_tercero.cod_ter " &
                "WHERE (TERCERO.cod_ter <> '-1') AND (TERCERO.cod_tipo = 'T') AND " &
                "(TERCERO.est_tercero = '1' OR TERCERO.est_tercero = '2') "

        If rbtCodigo.Checked Then
            ' Single quotes are doubled so the typed text stays inside the SQL literal, for
            ' example O'Neil becomes O''Neil. The code option matches values that start with the
            ' text.
            strSQL += "AND tercero.nit_ter LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' "
            strOrderBy = "nit_ter"
        ElseIf rbtNombre.Checked Then
            ' The name option has a leading % as well, so it matches the text anywhere in nom_ter.
            strSQL += "AND tercero.nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' "
            strOrderBy = "nom_ter"
        ElseIf rbtX.Checked Then
            strSQL += "AND xx LIKE '" & Replace(txtX.Text, "'", "''") & "%' "
            strOrderBy = "xx"
        End If

        strSQL += "  ORDER BY " & strOrderBy

        dtb = SqlS.f_dtDataTable(strSQL, g_strConexion)
        ' When nothing matches, selection is disabled so btnSeleccionar cannot read a current row
        ' from an empty grid.
        If dtb.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtb.Rows.Count, 0)
        btnSeleccionar.Enabled = True
        ' The bar runs from 0 to Count-1 during the loop and is reset to 0 afterwards, so for 5
        ' rows it shows 0 through 4.
        pgb.Maximum = dtb.Rows.Count
        For intConta = 0 To dtb.Rows.Count - 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("ide_").Value = dtb.Rows(intConta).Item("cod_ter")
                .Cells("cod_").Value = dtb.Rows(intConta).Item("nit_ter")
                .Cells("nom_").Value = dtb.Rows(intConta).Item("nom_ter")

                pgb.Value = intConta
            End With
        Next
        pgb.Value = 0
    End Sub

    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) _
            Handles rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged,
            rbtX.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, for example the third of 10 rows gives "Registro: 3 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub
    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        ' A RowIndex of -1 means the header was double-clicked, so only data rows trigger
        ' selection.
        If dgvDatos.RowCount > 0 AndAlso e.RowIndex <> -1 Then
            btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' Only the text box of the checked option is validated, because Buscar filters on that
            ' one alone.
            If rbtCodigo.Checked Then
                'Validar codigo
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            ElseIf rbtNombre.Checked Then
                'Validar nombre
                If txtNombre.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNombre.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked Then
                'Validar x
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar " & rbtX.Text & " para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If

            Buscar()
        Catch ex As Exception
            ' The progress bar is reset so an exception part way through the loop does not leave
            ' it partly filled.
            pgb.Value = 0
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' Reads the current row's cod_ cell, so whatever row has focus is the one returned.
            g_strEnviar = CStr(dgvDatos.Item("cod_", dgvDatos.CurrentRow.Index).Value)
            Close()
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

End Class
