' A search form for picking one record from the cargo table. The user picks a search mode with a
' radio button and types a prefix; Buscar runs the query and fills the grid by hand. Choosing a
' row, by button or double-click, stores its code in g_strEnviar and closes the form, so a caller
' can read that field afterwards.
Imports SySFunctions.pg
Imports SySFunctions.SqlS
Imports SySFunctions.CaracteresEspeciales

Public Class frmCargoSeleccionar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the cod_cargo of the chosen row; it is set only in btnSeleccionar_Click, so Cancel
    ''' leaves it unchanged.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading images or setting up the grid are skipped so the form still opens;
        ' GoTo 0 restores normal error handling.
        On Error Resume Next

        btnBuscar.Image = My.Resources.buscar16
        btnSeleccionar.Image = My.Resources.aceptar16
        btnCancelar.Image = My.Resources.prohibido16

        ' The designer columns cod_ and nom_ are filled row by row in Buscar, not through data
        ' binding.
        dgvDatos.AutoGenerateColumns = False

        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Buscar()
        Dim strSql As String
        Dim x As Integer
        Dim dt As DataTable
        Dim strOrder As String

        x = 0
        strOrder = ""
        ' Clears earlier results so each search starts from an empty grid.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."

        ' Lets the status text repaint before the query blocks the UI thread.
        Application.DoEvents()

        ' Builds a prefix match. For example, code AB in code mode gives WHERE cod_cargo LIKE
        ' 'AB%' ORDER BY cod_cargo, and a typed apostrophe is doubled inside the literal.
        strSql = "SELECT * FROM cargo "
        If rbtCodigo.Checked = True Then
            strSql = strSql & "WHERE cod_cargo LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' "
            strOrder = "cod_cargo"
        ElseIf rbtNombre.Checked = True Then
            strSql = strSql & "WHERE nom_cargo LIKE '" & Replace(txtNombre.Text, "'", "''") & "%' "
            strOrder = "nom_cargo"
        ElseIf rbtX.Checked = True Then
            strSql = strSql & "WHERE x LIKE '" & Replace(txtX.Text, "'", "''") & "%' "
            strOrder = "x"
        End If
        strSql = strSql & "  ORDER BY " & strOrder

        dt = f_dtDataTable(strSql, g_strConexion)
        ' With no matches, Seleccionar is disabled so no row can be returned.
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
            Exit Sub
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)
            btnSeleccionar.Enabled = True
        End If

        ' The bar's value follows x up to Count - 1 and is reset to 0 after the loop.
        pgb.Maximum = dt.Rows.Count
        For x = 0 To dt.Rows.Count - 1
            dgvDatos.Rows.Add()
            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("cod_").Value = dt.Rows(x)("cod_cargo")
                .Cells("nom_").Value = dt.Rows(x)("nom_cargo")
            End With
            pgb.Value = x
        Next

        pgb.Value = 0


    End Sub

    Private Sub ActivarObjetos()

        ' Each text box is passed the checked state of its own radio button, so only the box for
        ' the active mode follows the selection.
        ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub rbt_CheckedChanged(sender As System.Object, e As System.EventArgs) _
        Handles rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged, rbtX.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' CurrentRow.Index is zero-based, hence the + 1. For example, the third of 10 rows shows
        ' "Registro: 3 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As System.EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        ' RowIndex -1 is the header row, so only a double-click on a data row acts like
        ' Seleccionar.
        If dgvDatos.RowCount > 0 AndAlso e.RowIndex <> -1 Then
            btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
        End If
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As System.EventArgs) Handles btnBuscar.Click
        Try
            ' Only the text box of the checked mode must be non-empty; the other boxes are
            ' ignored.
            If rbtNombre.Checked = True Then
                If txtNombre.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", vbInformation, g_strApp)
                    txtNombre.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked = True Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", vbInformation, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked = True Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar " & rbtX.Text & " para realizar la búsqueda.", vbInformation, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If

            Buscar()

        Catch ex As Exception
            ' Resets the progress bar so a failed search does not leave it part-filled.
            pgb.Value = 0
            f_blnError("")
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionar.Click
        Try
            ' If there is no current row, the exception goes to the Catch block and the form stays
            ' open.
            g_strEnviar = dgvDatos.Item("cod_", dgvDatos.CurrentRow.Index).Value
            Me.Close()
        Catch ex As Exception
            f_blnError("")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
