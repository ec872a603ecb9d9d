''' <summary>
''' A lookup dialog that filters the especialidad table by one of three criteria, lists the matches
''' in a grid and hands back the code of the chosen row. Checking a radio button enables only its
''' own text box. The search button checks that this box is not empty before Buscar builds the SQL,
''' loads it through f_dtDataTable and fills the grid row by row. The select button or a
''' double-click stores the current row's code in g_strEnviar and closes the form. Cancel closes it
''' without touching that field.
''' </summary>
Public Class frmEspecialidadSeleccionar
    ''' <summary>
    ''' Only btnSeleccionar_Click writes this field, so cancelling or closing the window leaves
    ''' whatever value it held before.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Errors while loading the resource images are ignored so the form still opens, and GoTo 0
        ' restores normal error handling.
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscardoc16
        btnSeleccionar.Image = My.Resources.aceptar
        btnCancelar.Image = My.Resources.cerrar16
        ' The grid keeps its designer columns cod_ and nom_, and Buscar fills them cell by cell
        ' instead of binding the table.
        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Buscar()
        Dim strSQL As String
        Dim intI As Integer = 0
        Dim dtDatos As DataTable
        Dim strCampoOrden As String = ""

        ' Clears the previous results so a new search never mixes with old rows.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' DoEvents lets the status text repaint before the blocking query runs.
        Application.DoEvents()

        ' Every criterion below starts with AND, so this WHERE clause must stay in place.
        strSQL = "SELECT ide_especialidad , cod_especialidad, nom_especialidad " &
                 "FROM especialidad WHERE ide_especialidad<>-1 "

        If rbtCodigo.Checked Then
            ' Code is a prefix match and name is a substring match, so "A1" gives LIKE 'A1%'.
            ' Single quotes are doubled, so O'Neil becomes O''Neil.
            strSQL = strSQL & " AND cod_especialidad LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' "
            strCampoOrden = "cod_especialidad"
        ElseIf rbtNombre.Checked Then
            strSQL = strSQL & " AND nom_especialidad LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' "
            strCampoOrden = "nom_especialidad"
        ElseIf rbtX.Checked Then
            strSQL = strSQL & "AND xx LIKE '" & Replace(txtX.Text, "'", "''") & "%' "
            strCampoOrden = "xx"
        End If

        strSQL = strSQL & "  ORDER BY " & strCampoOrden

        dtDatos = f_dtDataTable(strSQL, g_strConexion)

        ' Disabling select on an empty result keeps btnSeleccionar from reading a row that does
        ' not exist.
        If dtDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtDatos.Rows.Count, 0)
        btnSeleccionar.Enabled = True
        ' With 5 rows the bar moves through 0 to 4 against a maximum of 5, then drops back to 0
        ' after the loop.
        pgb.Maximum = dtDatos.Rows.Count

        For intI = 0 To dtDatos.Rows.Count - 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("cod_").Value = dtDatos.Rows(intI)("cod_especialidad")
                .Cells("nom_").Value = dtDatos.Rows(intI)("nom_especialidad")
            End With

            pgb.Value = intI
        Next

        pgb.Value = 0

    End Sub

    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCodigo.CheckedChanged, rbtNombre.CheckedChanged, rbtX.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, for example "Registro: 3 de 10" on the third of ten rows.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        If dgvDatos.RowCount > 0 Then
            ' RowIndex -1 is the header row, so double-clicking a column header selects nothing.
            If e.RowIndex <> -1 Then
                btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            If rbtCodigo.Checked Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", vbOKOnly + vbInformation, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            ElseIf rbtNombre.Checked Then
                If txtNombre.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", vbOKOnly + vbInformation, g_strApp)
                    txtNombre.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar " & rbtX.Text & " para realizar la búsqueda.", vbOKOnly + vbInformation, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If

            Buscar()
        Catch ex As Exception
            ' Resets the progress bar so a failed search does not leave it part-filled.
            pgb.Value = 0
            Call pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Try
            ' Close raises FormClosed, which disposes the form once the code has been stored.
            g_strEnviar = dgvDatos.Item("cod_", dgvDatos.CurrentRow.Index).Value
            Me.Close()
        Catch ex As Exception
            Call pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
