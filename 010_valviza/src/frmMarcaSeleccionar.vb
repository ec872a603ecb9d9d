''' <summary>
''' A lookup dialog that searches the tra_marca table by code or name prefix, lists the matches in a
''' grid, and stores the chosen row's ide_marca before closing. The search button checks that the
''' active criterion's textbox is filled, then Buscar runs the query and refills the grid.
''' Double-clicking a row and the select button share one selection path. The radio buttons decide
''' which criterion textbox is enabled through pg.ActDes. Cancelling closes the form without setting
''' g_strEnviar.
''' </summary>
Public Class frmMarcaSeleccionar
    ''' <summary>
    ''' Holds the ide_ value of the selected row; only btnSeleccionar_Click assigns it.
    ''' </summary>
    Friend g_strEnviar As String

#Region "CONTROLES"
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image key is ignored so the form still loads; GoTo 0 restores normal error
        ' handling afterwards.
        On Error Resume Next
        btnBuscar.Image = mdisysfacturacion.img.Images.Item("buscardoc")
        btnSeleccionar.Image = mdisysfacturacion.img.Images.Item("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images.Item("cerrar")

        ' Keeps the designer columns ide_, cod_ and nom_, which Buscar fills by name.
        dgvDatos.AutoGenerateColumns = False
        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

#End Region


#Region "PROCESO"
    Private Sub Buscar()
        Dim strSql, strOrden As String, strCampoOrden As String = "", dtDatos As DataTable, intReg As Integer = 0

        ' Clears the previous results before refilling.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status text repaint before the blocking query runs.
        Application.DoEvents()
        strSql = "SELECT * FROM tra_marca "

        If rbtCodigo.Checked Then
            ' Quotes are doubled to stay inside the SQL literal, and the trailing % makes this a
            ' prefix match: typing AB gives LIKE 'AB%'.
            strSql &= "WHERE cod_marca LIKE '" & txtCodigo.Text.Replace("'", "''") & "%' "
            strCampoOrden = "cod_marca"
        ElseIf rbtNombre.Checked Then
            strSql &= "WHERE nom_marca LIKE '" & txtNombre.Text.Replace("'", "''") & "%' "
            strCampoOrden = "nom_marca"
        End If

        ' The sort column follows the chosen criterion.
        strSql &= "  ORDER BY " & strCampoOrden

        dtDatos = SqlS.f_dtDataTable(strSql, g_strConexion)

        If dtDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtDatos.Rows.Count, 0)
            btnSeleccionar.Enabled = True
        End If

        ' The bar's value follows the row index, so with 10 rows it reaches 9 and is then reset to
        ' 0.
        pgb.Maximum = dtDatos.Rows.Count

        With dtDatos
            For intReg = 0 To dtDatos.Rows.Count - 1
                dgvDatos.Rows.Add()
                ' Targets the row just added, which is always the last one.
                With dgvDatos.Rows(dgvDatos.RowCount - 1)
                    .Cells("ide_").Value = dtDatos.Rows(intReg)("ide_marca")
                    .Cells("cod_").Value = dtDatos.Rows(intReg)("cod_marca")
                    .Cells("nom_").Value = dtDatos.Rows(intReg)("nom_marca")
                End With
                pgb.Value = intReg
            Next
        End With
        pgb.Value = 0
    End Sub

    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtX.CheckedChanged, rbtNombre.CheckedChanged, rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position: the second of 10 rows reads "Registro: 2 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(Me.dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(Me.dgvDatos.RowCount, 0)
    End Sub


    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.DoubleClick
        ' Reuses the select handler, but only when the grid has rows.
        If dgvDatos.RowCount > 0 Then btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        ' An empty textbox for the active criterion shows a message, focuses that box, and returns
        ' without searching.
        Try
            'REALIZA VALIDACIONES
            If rbtNombre.Checked Then
                If txtNombre.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNombre.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigo.Checked Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar x para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If

            'REALIZA UNA CONSULRA PARA PODER LLENAR EL GRID
            Buscar()
        Catch ex As Exception
            ' On failure, resets the progress bar and reports the error through pg.f_blnError.
            pgb.Value = 0
            pg.f_blnError("")
        End Try
    End Sub


    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        Try
            ' Takes the ide_ cell of the current row; if this fails, the catch reports the error
            ' and the form stays open.
            g_strEnviar = dgvDatos.Item("ide_", dgvDatos.CurrentRow.Index).Value
            Me.Close()
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes without setting g_strEnviar.
        Me.Close()
    End Sub
#End Region
End Class
