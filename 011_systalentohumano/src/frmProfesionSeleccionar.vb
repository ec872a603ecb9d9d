''' <summary>
''' A search-and-pick dialog for professions: the checked radio button selects which text box
''' filters the query, btnBuscar_Click checks that box is filled and calls Buscar, and Buscar loads
''' matching rows from profesion_oficio into the grid. Choosing a row with the button or a
''' double-click copies its cod_ cell into g_strEnviar and closes the form. The caller reads
''' g_strEnviar afterwards, and Cancel closes without touching it.
''' </summary>
Public Class frmProfesionSeleccionar
    ''' <summary>
    ''' Holds the selected code; only btnSeleccionar_Click assigns it, right before closing.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets the form load even if a resource image cannot be set; GoTo 0 restores normal error
        ' handling.
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscardoc16
        btnSeleccionar.Image = My.Resources.aceptar
        btnCancelar.Image = My.Resources.cerrar16
        ' Keeps the designer columns, which Buscar fills by the names cod_ and nom_.
        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Buscar()
        Dim x_ As Int32 = 0, dt As DataTable
        Dim instruccion_sql As String
        Dim campo_Order As String = ""

        ' Clears earlier results so each search starts from an empty grid.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status text repaint before the query blocks the UI thread.
        Application.DoEvents()

        ' The fixed condition lets every filter below be appended as " AND ...".
        instruccion_sql = "SELECT ide_profesion, cod_profesion, nom_profesion FROM profesion_oficio WHERE ide_profesion <>-1 "

        If rbtCodigo.Checked = True Then
            ' Code matches as a prefix; doubling quotes keeps input such as O'B inside the literal
            ' as 'O''B%'.
            instruccion_sql = instruccion_sql & " AND cod_profesion LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' "
            campo_Order = "cod_profesion"
        ElseIf rbtNombre.Checked = True Then
            ' Name matches anywhere in the text, not only at the start.
            instruccion_sql = instruccion_sql & " AND nom_profesion LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' "
            campo_Order = "nom_profesion"
        ElseIf rbtX.Checked = True Then
            instruccion_sql = instruccion_sql & "AND xx LIKE '" & Replace(txtX.Text, "'", "''") & "%' "
            campo_Order = "xx"
        End If

        instruccion_sql = instruccion_sql & "  ORDER BY " & campo_Order

        dt = SqlS.f_dtDataTable(instruccion_sql, g_strConexion)

        ' With no rows, Seleccionar is disabled so nothing can be picked.
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)
        btnSeleccionar.Enabled = True

        ' Value runs from 0 to Count - 1, so it never passes Maximum, and it is reset to 0 after
        ' the loop.
        pgb.Maximum = dt.Rows.Count

        For x_ = 0 To dt.Rows.Count - 1
            dgvDatos.Rows.Add()
            ' The row just added is always the last, at RowCount - 1.
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("cod_").Value = dt.Rows(x_)("cod_profesion")
                .Cells("nom_").Value = dt.Rows(x_)("nom_profesion")
            End With
            pgb.Value = x_
        Next
        pgb.Value = 0

    End Sub

    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged, rbtX.CheckedChanged
        ' Fires for both the button losing and the one gaining the check, refreshing all three
        ' text boxes each time.
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, e.g. the third of 10 rows gives "Registro: 3 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        If dgvDatos.RowCount > 0 Then
            ' RowIndex -1 is the header row, so header double-clicks select nothing.
            If e.RowIndex <> -1 Then
                btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try

            ' An empty box for the checked mode shows a message, focuses that box and skips the
            ' query.
            If rbtCodigo.Checked = True Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", vbOKOnly + vbInformation, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            ElseIf rbtNombre.Checked = True Then
                If txtNombre.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", vbOKOnly + vbInformation, g_strApp)
                    txtNombre.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked = True Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar " & rbtX.Text & " para realizar la búsqueda.", vbOKOnly + vbInformation, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If

            Buscar()

        Catch ex As Exception
            ' Resets the bar if the grid fill fails partway.
            pgb.Value = 0
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' With no current row CurrentRow is Nothing, the read throws into Catch and the form
            ' stays open.
            g_strEnviar = dgvDatos("cod_", dgvDatos.CurrentRow.Index).Value
            Me.Close()
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
